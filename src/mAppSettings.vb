Option Explicit On
Option Strict On

Module mAppSettings

   'Monitors the applicationsw mode.
   Public AppMode As eAppMode
   Public AppEdition As eAppEdition
   Public AppDevStage As String = "Beta"
   Public AppVersion As String = _
      My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString & My.Application.Info.Version.Revision.ToString

   Public Enum eAppMode

      Debug
      Release

   End Enum

   Public Enum eAppEdition

      Free
      Paid

   End Enum

#Region " Set_AppSettingsDefault... "
   ''' --------------------------------------------------------------------------------------------------------------------
   ''' <summary>
   ''' Set the application's default Settings.
   ''' </summary>
   ''' <remarks>
   ''' This method should be called the very first time a user uses the app...not every time the app runs.
   ''' </remarks>
   ''' --------------------------------------------------------------------------------------------------------------------
   Public Sub Set_AppSettingsDefault()

      ' Only the alert position is set. SetAlert_BR saves the settings and moves frmMSG_Alert, so
      ' InitAlertsSettings must have run.
      With My.Settings

         'Set default alerts position to bottom right.
         mAlerts.SetAlert_BR()

      End With

   End Sub
#End Region

End Module
