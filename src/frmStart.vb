' A start dialog that offers the first choices (create, join or load a workgroup, or open help) by
' clicking the matching menu items on frmMain, so the main form's own handlers do the work. Each
' workgroup choice and Cancel then closes this dialog, and every close passes through FormClosing.
' There, IsAppInit decides whether frmMain is switched into app mode or disabled and closed. The
' menu click always runs before Close, so the chosen action finishes before the closing check
' reads IsAppInit.
Option Explicit On 
Option Strict On

Public Class frmStart

#Region " Cancel... "
   ''' --------------------------------------------------------------------------------------------------------------------
   ''' <summary>
   ''' Cancel this form.
   ''' </summary>
   ''' --------------------------------------------------------------------------------------------------------------------
   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles btnCancel.Click

      ' A caller that shows this form with ShowDialog sees Cancel; the explicit Close that follows
      ' ends the form either way and raises FormClosing.
      Me.DialogResult = [Windows].Forms.DialogResult.Cancel

      Me.Close()

   End Sub
#End Region

#Region " Form Closing... "
   ''' --------------------------------------------------------------------------------------------------------------------
   ''' <summary>
   ''' Enable the main form's app mode, or disable and close it, when this form closes.
   ''' </summary>
   ''' --------------------------------------------------------------------------------------------------------------------
   Private Sub frmStart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
   Handles MyBase.FormClosing

      ' FormClosing fires for every way the dialog can close, including the title-bar close box,
      ' so this branch alone decides whether frmMain carries on or shuts down.
      If IsAppInit Then
         frmMain.AppMode_Enable()
      Else
         frmMain.AppMode_Disable_Close()
      End If

   End Sub
#End Region

#Region " Form_Load "
   Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles MyBase.Load

   End Sub
#End Region


#Region " Create A New Workgroup... "
   ''' --------------------------------------------------------------------------------------------------------------------
   ''' <summary>
   ''' Create A New Workgroup.
   ''' </summary>
   ''' --------------------------------------------------------------------------------------------------------------------
   Private Sub btnCreateWG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles btnCreateWG.Click

      ' PerformClick raises the menu item's Click synchronously, so frmMain's new-workgroup
      ' handler runs to completion before this dialog closes and IsAppInit is checked.
      frmMain.mnuFileNewWorkGroup.PerformClick()
      Me.Close()

   End Sub
#End Region

#Region " Add A User To A Workgroup... "
   ''' --------------------------------------------------------------------------------------------------------------------
   ''' <summary>
   ''' Add A User To A Workgroup.
   ''' </summary>
   ''' --------------------------------------------------------------------------------------------------------------------
   Private Sub btnJoinWG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles btnJoinWG.Click

      ' Same order as creating a workgroup: the join handler runs fully, then the close triggers
      ' the IsAppInit check.
      frmMain.mnuFileJoinWorkGroup.PerformClick()
      Me.Close()

   End Sub
#End Region

#Region " Load A Workgroup... "
   ''' --------------------------------------------------------------------------------------------------------------------
   ''' <summary>
   ''' Load A Workgroup....
   ''' </summary>
   ''' --------------------------------------------------------------------------------------------------------------------
   Private Sub btnLoadWG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
   Handles btnLoadWG.Click

      ' The load handler runs before Close, so whatever it does to IsAppInit is seen by
      ' FormClosing.
      frmMain.mnuFileLoadWorkGroup.PerformClick()
      Me.Close()

   End Sub
#End Region

#Region " Open Help File... "
   ''' --------------------------------------------------------------------------------------------------------------------
   ''' <summary>
   ''' Open the help file.
   ''' </summary>
   ''' --------------------------------------------------------------------------------------------------------------------
   Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles btnHelp.Click

      ' Unlike the workgroup buttons, help leaves this dialog open so the user can still make a
      ' choice afterwards.
      frmMain.mnuHelpContents.PerformClick()

   End Sub
#End Region

End Class
