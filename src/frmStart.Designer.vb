<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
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
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnCreateWG = New System.Windows.Forms.Button
        Me.lblSelectOne = New System.Windows.Forms.Label
        Me.btnJoinWG = New System.Windows.Forms.Button
        Me.btnLoadWG = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnHelp, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(25, 174)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(76, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnCreateWG
        '
        Me.btnCreateWG.Location = New System.Drawing.Point(12, 50)
        Me.btnCreateWG.Name = "btnCreateWG"
        Me.btnCreateWG.Size = New System.Drawing.Size(156, 33)
        Me.btnCreateWG.TabIndex = 1
        Me.btnCreateWG.Text = "Create A New Workgroup"
        Me.btnCreateWG.UseVisualStyleBackColor = True
        '
        'lblSelectOne
        '
        Me.lblSelectOne.AutoSize = True
        Me.lblSelectOne.Location = New System.Drawing.Point(12, 20)
        Me.lblSelectOne.Name = "lblSelectOne"
        Me.lblSelectOne.Size = New System.Drawing.Size(69, 13)
        Me.lblSelectOne.TabIndex = 2
        Me.lblSelectOne.Text = "Select One..."
        '
        'btnJoinWG
        '
        Me.btnJoinWG.Location = New System.Drawing.Point(12, 89)
        Me.btnJoinWG.Name = "btnJoinWG"
        Me.btnJoinWG.Size = New System.Drawing.Size(156, 33)
        Me.btnJoinWG.TabIndex = 3
        Me.btnJoinWG.Text = "Add User To A Workgroup"
        Me.btnJoinWG.UseVisualStyleBackColor = True
        '
        'btnLoadWG
        '
        Me.btnLoadWG.Location = New System.Drawing.Point(12, 128)
        Me.btnLoadWG.Name = "btnLoadWG"
        Me.btnLoadWG.Size = New System.Drawing.Size(156, 33)
        Me.btnLoadWG.TabIndex = 4
        Me.btnLoadWG.Text = "Load A Workgroup"
        Me.btnLoadWG.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHelp.BackColor = System.Drawing.Color.LightBlue
        Me.btnHelp.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnHelp.Location = New System.Drawing.Point(16, 3)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(41, 23)
        Me.btnHelp.TabIndex = 2
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(183, 215)
        Me.Controls.Add(Me.btnLoadWG)
        Me.Controls.Add(Me.btnJoinWG)
        Me.Controls.Add(Me.lblSelectOne)
        Me.Controls.Add(Me.btnCreateWG)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStart"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Getting Started..."
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnCreateWG As System.Windows.Forms.Button
    Friend WithEvents lblSelectOne As System.Windows.Forms.Label
    Friend WithEvents btnJoinWG As System.Windows.Forms.Button
    Friend WithEvents btnLoadWG As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
