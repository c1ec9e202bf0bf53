' Places the alert popup frmMSG_Alert at one of nine preset screen spots and remembers the choice.
' InitAlertsSettings caches the popup's size and the screen size into public fields. Each
' SetAlert_ procedure works out x and y from those cached numbers, writes x, y and its alignment
' to My.Settings, and saves. It then reads the saved values back into the shared mPoint and moves
' the form. InitAlertsSettings must run first: until it does, the cached sizes are zero, and
' centered or right/bottom positions come out wrong.
Option Explicit On
Option Strict On

Module mAlerts

   'Enumerate the alignments.
   Public Enum eAlignments

      ''' <summary>
      ''' NotSet is 0, the default value of an eAlignments field such as AlertsLocation until
      ''' something assigns it.
      ''' </summary>
      NotSet = 0
      ''' <summary>
      ''' Each member other than NotSet is written to alerts_popup_location by the SetAlert_
      ''' procedure with the same suffix.
      ''' </summary>
      TL = 1
      TC = 2
      TR = 3
      ML = 4
      MC = 5
      MR = 6
      BL = 7
      BC = 8
      BR = 9

   End Enum

   'For drawing the alerts form.
   Public AlertsLocation As eAlignments
   ''' <summary>
   ''' Filled from My.Computer.Screen.Bounds, the primary screen's full bounds, taskbar area
   ''' included.
   ''' </summary>
   Public ScreenH As Integer
   Public ScreenW As Integer

   Public AlertsFormH As Integer
   Public AlertsFormW As Integer
   ''' <summary>
   ''' Point is a structure, so assigning it to Location copies the coordinates; reusing this one
   ''' value across calls does not tie the form to later changes.
   ''' </summary>
   Private mPoint As New Point

   ''' --------------------------------------------------------------------------------------------------------------------
   ''' <summary>
   ''' Initialize the application's alerts Settings.
   ''' </summary>
   ''' <remarks>
   '''     This should be called from the form's constructor.
   ''' </remarks>
   ''' --------------------------------------------------------------------------------------------------------------------
   Public Sub InitAlertsSettings()

      'Get the form height.
      AlertsFormH = frmMSG_Alert.Height
      ' The size is read once; if frmMSG_Alert is resized later, the SetAlert_ procedures keep
      ' using these old numbers until this runs again.
      AlertsFormW = frmMSG_Alert.Width

      'Get the actual Screen height.
      ScreenH = My.Computer.Screen.Bounds.Height
      ScreenW = My.Computer.Screen.Bounds.Width

   End Sub

   ''' --------------------------------------------------------------------------------------------------------------------
   ''' <summary>
   ''' Set the possible locations of the application's alerts form.
   ''' </summary>
   ''' --------------------------------------------------------------------------------------------------------------------
#Region " SetAlertsPosition Top Left... "
   Public Sub SetAlert_TL()

      With My.Settings

         ' A fixed 20-pixel margin from the top and left screen edges; no cached size is needed.
         .alerts_popup_location_x = 20
         .alerts_popup_location_y = 20
         .alerts_popup_location = eAlignments.TL

         ' Settings are saved before the form moves, and the position is then read back from them,
         ' so the form always lands where the stored values say.
         .Save()

         mPoint.X = .alerts_popup_location_x
         mPoint.Y = .alerts_popup_location_y

         frmMSG_Alert.Location = mPoint

      End With

   End Sub
#End Region

#Region " SetAlertsPosition Top Center... "
   Public Sub SetAlert_TC()

      With My.Settings

         ' Under Option Strict, / yields a Double and CInt rounds to the nearest even integer:
         ' ScreenW 1920 and form width 301 give 960 - 150.5 = 809.5, which becomes 810.
         .alerts_popup_location_x = CInt((ScreenW / 2) - (AlertsFormW / 2))
         .alerts_popup_location_y = 20
         .alerts_popup_location = eAlignments.TC

         .Save()

         mPoint.X = .alerts_popup_location_x
         mPoint.Y = .alerts_popup_location_y

         frmMSG_Alert.Location = mPoint

      End With

   End Sub
#End Region

#Region " SetAlertsPosition Top Right... "
   Public Sub SetAlert_TR()

      With My.Settings

         ' Integer math, no rounding: 1920 - (300 + 20) = 1600, leaving a 20-pixel gap at the
         ' right edge.
         .alerts_popup_location_x = ScreenW - (AlertsFormW + 20)
         .alerts_popup_location_y = 20
         .alerts_popup_location = eAlignments.TR

         .Save()

         mPoint.X = .alerts_popup_location_x
         mPoint.Y = .alerts_popup_location_y

         frmMSG_Alert.Location = mPoint

      End With

   End Sub
#End Region

#Region " SetAlertsPosition Middle Left... "
   Public Sub SetAlert_ML()

      With My.Settings

         .alerts_popup_location_x = 20
         ' Vertical centring: a screen height of 1080 and a form height of 200 give 540 - 100 =
         ' 440.
         .alerts_popup_location_y = CInt((ScreenH / 2) - (AlertsFormH / 2))
         .alerts_popup_location = eAlignments.ML

         .Save()

         mPoint.X = .alerts_popup_location_x
         mPoint.Y = .alerts_popup_location_y

         frmMSG_Alert.Location = mPoint

      End With

   End Sub
#End Region

#Region " SetAlertsPosition Middle Center... "
   Public Sub SetAlert_MC()

      With My.Settings

         ' Combines the horizontal and vertical centring used by the centre and middle positions.
         .alerts_popup_location_x = CInt((ScreenW / 2) - (AlertsFormW / 2))
         .alerts_popup_location_y = CInt((ScreenH / 2) - (AlertsFormH / 2))
         .alerts_popup_location = eAlignments.MC

         .Save()

         mPoint.X = .alerts_popup_location_x
         mPoint.Y = .alerts_popup_location_y

         frmMSG_Alert.Location = mPoint

      End With

   End Sub
#End Region

#Region " SetAlertsPosition Middle Right... "
   Public Sub SetAlert_MR()

      With My.Settings

         ' Same right-edge rule as the top-right position, with middle-row height.
         .alerts_popup_location_x = ScreenW - (AlertsFormW + 20)
         .alerts_popup_location_y = CInt((ScreenH / 2) - (AlertsFormH / 2))
         .alerts_popup_location = eAlignments.MR

         .Save()

         mPoint.X = .alerts_popup_location_x
         mPoint.Y = .alerts_popup_location_y

         frmMSG_Alert.Location = mPoint

      End With

   End Sub
#End Region

#Region " SetAlertsPosition Bottom Left... "
   Public Sub SetAlert_BL()

      With My.Settings

         .alerts_popup_location_x = 20
         ' The bottom gap is half the form height, not 20 pixels: 1080 - 200 - 100 = 780, so the
         ' form's bottom edge sits 100 pixels above the screen bottom.
         .alerts_popup_location_y = CInt(ScreenH - AlertsFormH - (AlertsFormH / 2))
         .alerts_popup_location = eAlignments.BL

         .Save()

         mPoint.X = .alerts_popup_location_x
         mPoint.Y = .alerts_popup_location_y

         frmMSG_Alert.Location = mPoint

      End With

   End Sub
#End Region

#Region " SetAlertsPosition Bottom Center... "
   Public Sub SetAlert_BC()

      With My.Settings

         .alerts_popup_location_x = CInt((ScreenW / 2) - (AlertsFormW / 2))
         ' Bottom row height as for bottom-left, horizontally centred.
         .alerts_popup_location_y = CInt(ScreenH - AlertsFormH - (AlertsFormH / 2))
         .alerts_popup_location = eAlignments.BC

         .Save()

         mPoint.X = .alerts_popup_location_x
         mPoint.Y = .alerts_popup_location_y

         frmMSG_Alert.Location = mPoint
      End With

   End Sub
#End Region

#Region " SetAlertsPosition Bottom Right... "
   Public Sub SetAlert_BR()

      With My.Settings

         .alerts_popup_location_x = ScreenW - (AlertsFormW + 20)
         ' Right-edge x and bottom-row y; Set_AppSettingsDefault uses this position as the
         ' default.
         .alerts_popup_location_y = CInt(ScreenH - AlertsFormH - (AlertsFormH / 2))
         .alerts_popup_location = eAlignments.BR

         .Save()

         mPoint.X = .alerts_popup_location_x
         mPoint.Y = .alerts_popup_location_y

         frmMSG_Alert.Location = mPoint

      End With

   End Sub
#End Region

End Module
