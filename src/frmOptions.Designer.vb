<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.gbxAM_QuickLocate = New System.Windows.Forms.GroupBox
        Me.btnAM_Done = New System.Windows.Forms.Button
        Me.btnBottomRight = New System.Windows.Forms.Button
        Me.btnBottomCenter = New System.Windows.Forms.Button
        Me.btnBottomLeft = New System.Windows.Forms.Button
        Me.btnMiddleRight = New System.Windows.Forms.Button
        Me.btnMiddleCenter = New System.Windows.Forms.Button
        Me.btnMiddleLeft = New System.Windows.Forms.Button
        Me.btnTopRight = New System.Windows.Forms.Button
        Me.btnTopCenter = New System.Windows.Forms.Button
        Me.btnTopLeft = New System.Windows.Forms.Button
        Me.tcOptions = New System.Windows.Forms.TabControl
        Me.tpAlertsManager = New System.Windows.Forms.TabPage
        Me.tpInfo = New System.Windows.Forms.TabPage
        Me.lblDBName = New System.Windows.Forms.Label
        Me.txtDBName = New System.Windows.Forms.TextBox
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.lblFilePath = New System.Windows.Forms.Label
        Me.txtNumUsers = New System.Windows.Forms.TextBox
        Me.lblNumUsers = New System.Windows.Forms.Label
        Me.txtNumMessages = New System.Windows.Forms.TextBox
        Me.lblNumMessages = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbxAM_QuickLocate.SuspendLayout()
        Me.tcOptions.SuspendLayout()
        Me.tpAlertsManager.SuspendLayout()
        Me.tpInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(176, 274)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'gbxAM_QuickLocate
        '
        Me.gbxAM_QuickLocate.Controls.Add(Me.btnAM_Done)
        Me.gbxAM_QuickLocate.Controls.Add(Me.btnBottomRight)
        Me.gbxAM_QuickLocate.Controls.Add(Me.btnBottomCenter)
        Me.gbxAM_QuickLocate.Controls.Add(Me.btnBottomLeft)
        Me.gbxAM_QuickLocate.Controls.Add(Me.btnMiddleRight)
        Me.gbxAM_QuickLocate.Controls.Add(Me.btnMiddleCenter)
        Me.gbxAM_QuickLocate.Controls.Add(Me.btnMiddleLeft)
        Me.gbxAM_QuickLocate.Controls.Add(Me.btnTopRight)
        Me.gbxAM_QuickLocate.Controls.Add(Me.btnTopCenter)
        Me.gbxAM_QuickLocate.Controls.Add(Me.btnTopLeft)
        Me.gbxAM_QuickLocate.Location = New System.Drawing.Point(18, 18)
        Me.gbxAM_QuickLocate.Name = "gbxAM_QuickLocate"
        Me.gbxAM_QuickLocate.Size = New System.Drawing.Size(264, 189)
        Me.gbxAM_QuickLocate.TabIndex = 1
        Me.gbxAM_QuickLocate.TabStop = False
        Me.gbxAM_QuickLocate.Text = "Window Location"
        '
        'btnAM_Done
        '
        Me.btnAM_Done.Location = New System.Drawing.Point(174, 158)
        Me.btnAM_Done.Name = "btnAM_Done"
        Me.btnAM_Done.Size = New System.Drawing.Size(58, 23)
        Me.btnAM_Done.TabIndex = 13
        Me.btnAM_Done.Text = "Done"
        Me.btnAM_Done.UseVisualStyleBackColor = True
        '
        'btnBottomRight
        '
        Me.btnBottomRight.Location = New System.Drawing.Point(118, 131)
        Me.btnBottomRight.Name = "btnBottomRight"
        Me.btnBottomRight.Size = New System.Drawing.Size(50, 50)
        Me.btnBottomRight.TabIndex = 11
        Me.btnBottomRight.Text = "Bottom Right"
        Me.btnBottomRight.UseVisualStyleBackColor = True
        '
        'btnBottomCenter
        '
        Me.btnBottomCenter.Location = New System.Drawing.Point(62, 131)
        Me.btnBottomCenter.Name = "btnBottomCenter"
        Me.btnBottomCenter.Size = New System.Drawing.Size(50, 50)
        Me.btnBottomCenter.TabIndex = 10
        Me.btnBottomCenter.Text = "Bottom Center"
        Me.btnBottomCenter.UseVisualStyleBackColor = True
        '
        'btnBottomLeft
        '
        Me.btnBottomLeft.Location = New System.Drawing.Point(6, 131)
        Me.btnBottomLeft.Name = "btnBottomLeft"
        Me.btnBottomLeft.Size = New System.Drawing.Size(50, 50)
        Me.btnBottomLeft.TabIndex = 9
        Me.btnBottomLeft.Text = "Bottom Left"
        Me.btnBottomLeft.UseVisualStyleBackColor = True
        '
        'btnMiddleRight
        '
        Me.btnMiddleRight.Location = New System.Drawing.Point(118, 75)
        Me.btnMiddleRight.Name = "btnMiddleRight"
        Me.btnMiddleRight.Size = New System.Drawing.Size(50, 50)
        Me.btnMiddleRight.TabIndex = 8
        Me.btnMiddleRight.Text = "Middle Right"
        Me.btnMiddleRight.UseVisualStyleBackColor = True
        '
        'btnMiddleCenter
        '
        Me.btnMiddleCenter.Location = New System.Drawing.Point(62, 75)
        Me.btnMiddleCenter.Name = "btnMiddleCenter"
        Me.btnMiddleCenter.Size = New System.Drawing.Size(50, 50)
        Me.btnMiddleCenter.TabIndex = 7
        Me.btnMiddleCenter.Text = "Middle Center"
        Me.btnMiddleCenter.UseVisualStyleBackColor = True
        '
        'btnMiddleLeft
        '
        Me.btnMiddleLeft.Location = New System.Drawing.Point(6, 75)
        Me.btnMiddleLeft.Name = "btnMiddleLeft"
        Me.btnMiddleLeft.Size = New System.Drawing.Size(50, 50)
        Me.btnMiddleLeft.TabIndex = 6
        Me.btnMiddleLeft.Text = "Middle Left"
        Me.btnMiddleLeft.UseVisualStyleBackColor = True
        '
        'btnTopRight
        '
        Me.btnTopRight.Location = New System.Drawing.Point(118, 19)
        Me.btnTopRight.Name = "btnTopRight"
        Me.btnTopRight.Size = New System.Drawing.Size(50, 50)
        Me.btnTopRight.TabIndex = 5
        Me.btnTopRight.Text = "Top Right"
        Me.btnTopRight.UseVisualStyleBackColor = True
        '
        'btnTopCenter
        '
        Me.btnTopCenter.Location = New System.Drawing.Point(62, 19)
        Me.btnTopCenter.Name = "btnTopCenter"
        Me.btnTopCenter.Size = New System.Drawing.Size(50, 50)
        Me.btnTopCenter.TabIndex = 4
        Me.btnTopCenter.Text = "Top Center"
        Me.btnTopCenter.UseVisualStyleBackColor = True
        '
        'btnTopLeft
        '
        Me.btnTopLeft.Location = New System.Drawing.Point(6, 19)
        Me.btnTopLeft.Name = "btnTopLeft"
        Me.btnTopLeft.Size = New System.Drawing.Size(50, 50)
        Me.btnTopLeft.TabIndex = 3
        Me.btnTopLeft.Text = "Top Left"
        Me.btnTopLeft.UseVisualStyleBackColor = True
        '
        'tcOptions
        '
        Me.tcOptions.Controls.Add(Me.tpAlertsManager)
        Me.tcOptions.Controls.Add(Me.tpInfo)
        Me.tcOptions.Location = New System.Drawing.Point(12, 12)
        Me.tcOptions.Name = "tcOptions"
        Me.tcOptions.SelectedIndex = 0
        Me.tcOptions.Size = New System.Drawing.Size(310, 252)
        Me.tcOptions.TabIndex = 2
        '
        'tpAlertsManager
        '
        Me.tpAlertsManager.Controls.Add(Me.gbxAM_QuickLocate)
        Me.tpAlertsManager.Location = New System.Drawing.Point(4, 22)
        Me.tpAlertsManager.Name = "tpAlertsManager"
        Me.tpAlertsManager.Padding = New System.Windows.Forms.Padding(3)
        Me.tpAlertsManager.Size = New System.Drawing.Size(302, 226)
        Me.tpAlertsManager.TabIndex = 0
        Me.tpAlertsManager.Text = "Alerts Manager"
        Me.tpAlertsManager.UseVisualStyleBackColor = True
        '
        'tpInfo
        '
        Me.tpInfo.Controls.Add(Me.txtNumMessages)
        Me.tpInfo.Controls.Add(Me.lblNumMessages)
        Me.tpInfo.Controls.Add(Me.txtNumUsers)
        Me.tpInfo.Controls.Add(Me.lblNumUsers)
        Me.tpInfo.Controls.Add(Me.txtFilePath)
        Me.tpInfo.Controls.Add(Me.lblFilePath)
        Me.tpInfo.Controls.Add(Me.txtDBName)
        Me.tpInfo.Controls.Add(Me.lblDBName)
        Me.tpInfo.Location = New System.Drawing.Point(4, 22)
        Me.tpInfo.Name = "tpInfo"
        Me.tpInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.tpInfo.Size = New System.Drawing.Size(302, 226)
        Me.tpInfo.TabIndex = 1
        Me.tpInfo.Text = "Info"
        Me.tpInfo.UseVisualStyleBackColor = True
        '
        'lblDBName
        '
        Me.lblDBName.AutoSize = True
        Me.lblDBName.Location = New System.Drawing.Point(6, 22)
        Me.lblDBName.Name = "lblDBName"
        Me.lblDBName.Size = New System.Drawing.Size(87, 13)
        Me.lblDBName.TabIndex = 0
        Me.lblDBName.Text = "Database Name:"
        '
        'txtDBName
        '
        Me.txtDBName.Location = New System.Drawing.Point(122, 19)
        Me.txtDBName.Name = "txtDBName"
        Me.txtDBName.ReadOnly = True
        Me.txtDBName.Size = New System.Drawing.Size(174, 20)
        Me.txtDBName.TabIndex = 1
        '
        'txtFilePath
        '
        Me.txtFilePath.Location = New System.Drawing.Point(122, 45)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.ReadOnly = True
        Me.txtFilePath.Size = New System.Drawing.Size(174, 20)
        Me.txtFilePath.TabIndex = 3
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Location = New System.Drawing.Point(6, 48)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(51, 13)
        Me.lblFilePath.TabIndex = 2
        Me.lblFilePath.Text = "File Path:"
        '
        'txtNumUsers
        '
        Me.txtNumUsers.Location = New System.Drawing.Point(122, 74)
        Me.txtNumUsers.Name = "txtNumUsers"
        Me.txtNumUsers.ReadOnly = True
        Me.txtNumUsers.Size = New System.Drawing.Size(48, 20)
        Me.txtNumUsers.TabIndex = 5
        '
        'lblNumUsers
        '
        Me.lblNumUsers.AutoSize = True
        Me.lblNumUsers.Location = New System.Drawing.Point(6, 74)
        Me.lblNumUsers.Name = "lblNumUsers"
        Me.lblNumUsers.Size = New System.Drawing.Size(89, 13)
        Me.lblNumUsers.TabIndex = 4
        Me.lblNumUsers.Text = "Number of Users:"
        '
        'txtNumMessages
        '
        Me.txtNumMessages.Location = New System.Drawing.Point(122, 100)
        Me.txtNumMessages.Name = "txtNumMessages"
        Me.txtNumMessages.ReadOnly = True
        Me.txtNumMessages.Size = New System.Drawing.Size(48, 20)
        Me.txtNumMessages.TabIndex = 7
        '
        'lblNumMessages
        '
        Me.lblNumMessages.AutoSize = True
        Me.lblNumMessages.Location = New System.Drawing.Point(6, 100)
        Me.lblNumMessages.Name = "lblNumMessages"
        Me.lblNumMessages.Size = New System.Drawing.Size(110, 13)
        Me.lblNumMessages.TabIndex = 6
        Me.lblNumMessages.Text = "Number of Messages:"
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 315)
        Me.Controls.Add(Me.tcOptions)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbxAM_QuickLocate.ResumeLayout(False)
        Me.tcOptions.ResumeLayout(False)
        Me.tpAlertsManager.ResumeLayout(False)
        Me.tpInfo.ResumeLayout(False)
        Me.tpInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents gbxAM_QuickLocate As System.Windows.Forms.GroupBox
    Friend WithEvents tcOptions As System.Windows.Forms.TabControl
    Friend WithEvents tpAlertsManager As System.Windows.Forms.TabPage
    Friend WithEvents btnBottomLeft As System.Windows.Forms.Button
    Friend WithEvents btnMiddleRight As System.Windows.Forms.Button
    Friend WithEvents btnMiddleCenter As System.Windows.Forms.Button
    Friend WithEvents btnMiddleLeft As System.Windows.Forms.Button
    Friend WithEvents btnTopRight As System.Windows.Forms.Button
    Friend WithEvents btnTopCenter As System.Windows.Forms.Button
    Friend WithEvents btnTopLeft As System.Windows.Forms.Button
    Friend WithEvents btnBottomRight As System.Windows.Forms.Button
    Friend WithEvents btnBottomCenter As System.Windows.Forms.Button
    Friend WithEvents btnAM_Done As System.Windows.Forms.Button
    Friend WithEvents tpInfo As System.Windows.Forms.TabPage
    Friend WithEvents txtDBName As System.Windows.Forms.TextBox
    Friend WithEvents lblDBName As System.Windows.Forms.Label
    Friend WithEvents txtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents txtNumMessages As System.Windows.Forms.TextBox
    Friend WithEvents lblNumMessages As System.Windows.Forms.Label
    Friend WithEvents txtNumUsers As System.Windows.Forms.TextBox
    Friend WithEvents lblNumUsers As System.Windows.Forms.Label

End Class
