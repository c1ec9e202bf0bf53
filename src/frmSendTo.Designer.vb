<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendTo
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
        Me.cbxSendTo = New System.Windows.Forms.ComboBox
        Me.lblSendTo = New System.Windows.Forms.Label
        Me.gpxSentTo = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbChange = New System.Windows.Forms.RadioButton
        Me.rbForward = New System.Windows.Forms.RadioButton
        Me.gbxMessage = New System.Windows.Forms.GroupBox
        Me.txtSM_FirstName = New System.Windows.Forms.TextBox
        Me.txtSM_Phone = New System.Windows.Forms.TextBox
        Me.txtSM_Notes = New System.Windows.Forms.TextBox
        Me.txtSM_Company = New System.Windows.Forms.TextBox
        Me.txtSM_LastName = New System.Windows.Forms.TextBox
        Me.lblSM_Notes = New System.Windows.Forms.Label
        Me.lblSM_Phone = New System.Windows.Forms.Label
        Me.lblSM_FirstName = New System.Windows.Forms.Label
        Me.lblSM_Company = New System.Windows.Forms.Label
        Me.lblSM_LastName = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gpxSentTo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbxMessage.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(362, 214)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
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
        'cbxSendTo
        '
        Me.cbxSendTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxSendTo.FormattingEnabled = True
        Me.cbxSendTo.Location = New System.Drawing.Point(71, 20)
        Me.cbxSendTo.Name = "cbxSendTo"
        Me.cbxSendTo.Size = New System.Drawing.Size(160, 21)
        Me.cbxSendTo.TabIndex = 1
        '
        'lblSendTo
        '
        Me.lblSendTo.AutoSize = True
        Me.lblSendTo.Location = New System.Drawing.Point(17, 23)
        Me.lblSendTo.Name = "lblSendTo"
        Me.lblSendTo.Size = New System.Drawing.Size(48, 13)
        Me.lblSendTo.TabIndex = 0
        Me.lblSendTo.Text = "Send To"
        '
        'gpxSentTo
        '
        Me.gpxSentTo.Controls.Add(Me.cbxSendTo)
        Me.gpxSentTo.Controls.Add(Me.lblSendTo)
        Me.gpxSentTo.Location = New System.Drawing.Point(12, 12)
        Me.gpxSentTo.Name = "gpxSentTo"
        Me.gpxSentTo.Size = New System.Drawing.Size(239, 73)
        Me.gpxSentTo.TabIndex = 2
        Me.gpxSentTo.TabStop = False
        Me.gpxSentTo.Text = "Recipient"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbChange)
        Me.GroupBox1.Controls.Add(Me.rbForward)
        Me.GroupBox1.Location = New System.Drawing.Point(257, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(247, 73)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Action"
        '
        'rbChange
        '
        Me.rbChange.AutoSize = True
        Me.rbChange.Checked = True
        Me.rbChange.Location = New System.Drawing.Point(14, 20)
        Me.rbChange.Name = "rbChange"
        Me.rbChange.Size = New System.Drawing.Size(110, 17)
        Me.rbChange.TabIndex = 1
        Me.rbChange.TabStop = True
        Me.rbChange.Text = "Change Recipient"
        Me.rbChange.UseVisualStyleBackColor = True
        '
        'rbForward
        '
        Me.rbForward.AutoSize = True
        Me.rbForward.Location = New System.Drawing.Point(14, 43)
        Me.rbForward.Name = "rbForward"
        Me.rbForward.Size = New System.Drawing.Size(100, 17)
        Me.rbForward.TabIndex = 0
        Me.rbForward.Text = "Forward A Copy"
        Me.rbForward.UseVisualStyleBackColor = True
        '
        'gbxMessage
        '
        Me.gbxMessage.Controls.Add(Me.txtSM_FirstName)
        Me.gbxMessage.Controls.Add(Me.txtSM_Phone)
        Me.gbxMessage.Controls.Add(Me.txtSM_Notes)
        Me.gbxMessage.Controls.Add(Me.txtSM_Company)
        Me.gbxMessage.Controls.Add(Me.txtSM_LastName)
        Me.gbxMessage.Controls.Add(Me.lblSM_Notes)
        Me.gbxMessage.Controls.Add(Me.lblSM_Phone)
        Me.gbxMessage.Controls.Add(Me.lblSM_FirstName)
        Me.gbxMessage.Controls.Add(Me.lblSM_Company)
        Me.gbxMessage.Controls.Add(Me.lblSM_LastName)
        Me.gbxMessage.Location = New System.Drawing.Point(13, 91)
        Me.gbxMessage.Name = "gbxMessage"
        Me.gbxMessage.Size = New System.Drawing.Size(492, 114)
        Me.gbxMessage.TabIndex = 4
        Me.gbxMessage.TabStop = False
        Me.gbxMessage.Text = "Message"
        '
        'txtSM_FirstName
        '
        Me.txtSM_FirstName.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtSM_FirstName.Location = New System.Drawing.Point(81, 23)
        Me.txtSM_FirstName.Name = "txtSM_FirstName"
        Me.txtSM_FirstName.ReadOnly = True
        Me.txtSM_FirstName.Size = New System.Drawing.Size(150, 20)
        Me.txtSM_FirstName.TabIndex = 31
        '
        'txtSM_Phone
        '
        Me.txtSM_Phone.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtSM_Phone.Location = New System.Drawing.Point(81, 75)
        Me.txtSM_Phone.Name = "txtSM_Phone"
        Me.txtSM_Phone.ReadOnly = True
        Me.txtSM_Phone.Size = New System.Drawing.Size(150, 20)
        Me.txtSM_Phone.TabIndex = 23
        '
        'txtSM_Notes
        '
        Me.txtSM_Notes.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtSM_Notes.Location = New System.Drawing.Point(318, 48)
        Me.txtSM_Notes.Multiline = True
        Me.txtSM_Notes.Name = "txtSM_Notes"
        Me.txtSM_Notes.ReadOnly = True
        Me.txtSM_Notes.Size = New System.Drawing.Size(158, 47)
        Me.txtSM_Notes.TabIndex = 27
        '
        'txtSM_Company
        '
        Me.txtSM_Company.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtSM_Company.Location = New System.Drawing.Point(318, 22)
        Me.txtSM_Company.Name = "txtSM_Company"
        Me.txtSM_Company.ReadOnly = True
        Me.txtSM_Company.Size = New System.Drawing.Size(158, 20)
        Me.txtSM_Company.TabIndex = 25
        '
        'txtSM_LastName
        '
        Me.txtSM_LastName.BackColor = System.Drawing.SystemColors.MenuBar
        Me.txtSM_LastName.Location = New System.Drawing.Point(81, 49)
        Me.txtSM_LastName.Name = "txtSM_LastName"
        Me.txtSM_LastName.ReadOnly = True
        Me.txtSM_LastName.Size = New System.Drawing.Size(150, 20)
        Me.txtSM_LastName.TabIndex = 22
        '
        'lblSM_Notes
        '
        Me.lblSM_Notes.AutoSize = True
        Me.lblSM_Notes.Location = New System.Drawing.Point(256, 51)
        Me.lblSM_Notes.Name = "lblSM_Notes"
        Me.lblSM_Notes.Size = New System.Drawing.Size(35, 13)
        Me.lblSM_Notes.TabIndex = 30
        Me.lblSM_Notes.Text = "Notes"
        '
        'lblSM_Phone
        '
        Me.lblSM_Phone.AutoSize = True
        Me.lblSM_Phone.Location = New System.Drawing.Point(11, 78)
        Me.lblSM_Phone.Name = "lblSM_Phone"
        Me.lblSM_Phone.Size = New System.Drawing.Size(38, 13)
        Me.lblSM_Phone.TabIndex = 28
        Me.lblSM_Phone.Text = "Phone"
        '
        'lblSM_FirstName
        '
        Me.lblSM_FirstName.AutoSize = True
        Me.lblSM_FirstName.Location = New System.Drawing.Point(11, 26)
        Me.lblSM_FirstName.Name = "lblSM_FirstName"
        Me.lblSM_FirstName.Size = New System.Drawing.Size(57, 13)
        Me.lblSM_FirstName.TabIndex = 29
        Me.lblSM_FirstName.Text = "First Name"
        '
        'lblSM_Company
        '
        Me.lblSM_Company.AutoSize = True
        Me.lblSM_Company.Location = New System.Drawing.Point(256, 25)
        Me.lblSM_Company.Name = "lblSM_Company"
        Me.lblSM_Company.Size = New System.Drawing.Size(51, 13)
        Me.lblSM_Company.TabIndex = 26
        Me.lblSM_Company.Text = "Company"
        '
        'lblSM_LastName
        '
        Me.lblSM_LastName.AutoSize = True
        Me.lblSM_LastName.Location = New System.Drawing.Point(11, 52)
        Me.lblSM_LastName.Name = "lblSM_LastName"
        Me.lblSM_LastName.Size = New System.Drawing.Size(58, 13)
        Me.lblSM_LastName.TabIndex = 24
        Me.lblSM_LastName.Text = "Last Name"
        '
        'frmSendTo
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(520, 255)
        Me.Controls.Add(Me.gbxMessage)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gpxSentTo)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSendTo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Send Message To..."
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gpxSentTo.ResumeLayout(False)
        Me.gpxSentTo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbxMessage.ResumeLayout(False)
        Me.gbxMessage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cbxSendTo As System.Windows.Forms.ComboBox
    Friend WithEvents lblSendTo As System.Windows.Forms.Label
    Friend WithEvents gpxSentTo As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbChange As System.Windows.Forms.RadioButton
    Friend WithEvents rbForward As System.Windows.Forms.RadioButton
    Friend WithEvents gbxMessage As System.Windows.Forms.GroupBox
    Friend WithEvents txtSM_FirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtSM_Phone As System.Windows.Forms.TextBox
    Friend WithEvents txtSM_Notes As System.Windows.Forms.TextBox
    Friend WithEvents txtSM_Company As System.Windows.Forms.TextBox
    Friend WithEvents txtSM_LastName As System.Windows.Forms.TextBox
    Friend WithEvents lblSM_Notes As System.Windows.Forms.Label
    Friend WithEvents lblSM_Phone As System.Windows.Forms.Label
    Friend WithEvents lblSM_FirstName As System.Windows.Forms.Label
    Friend WithEvents lblSM_Company As System.Windows.Forms.Label
    Friend WithEvents lblSM_LastName As System.Windows.Forms.Label
End Class
