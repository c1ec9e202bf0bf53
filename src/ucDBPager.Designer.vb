<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDBPager
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.cbxRPP = New System.Windows.Forms.ComboBox
        Me.cbxPages = New System.Windows.Forms.ComboBox
        Me.lblPage = New System.Windows.Forms.Label
        Me.lblRPP = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbxRPP
        '
        Me.cbxRPP.FormattingEnabled = True
        Me.cbxRPP.Location = New System.Drawing.Point(185, 3)
        Me.cbxRPP.Name = "cbxRPP"
        Me.cbxRPP.Size = New System.Drawing.Size(43, 21)
        Me.cbxRPP.TabIndex = 44
        '
        'cbxPages
        '
        Me.cbxPages.FormattingEnabled = True
        Me.cbxPages.Location = New System.Drawing.Point(40, 3)
        Me.cbxPages.Name = "cbxPages"
        Me.cbxPages.Size = New System.Drawing.Size(43, 21)
        Me.cbxPages.TabIndex = 43
        '
        'lblPage
        '
        Me.lblPage.AutoSize = True
        Me.lblPage.Location = New System.Drawing.Point(2, 6)
        Me.lblPage.Name = "lblPage"
        Me.lblPage.Size = New System.Drawing.Size(32, 13)
        Me.lblPage.TabIndex = 42
        Me.lblPage.Text = "Page"
        '
        'lblRPP
        '
        Me.lblRPP.AutoSize = True
        Me.lblRPP.Location = New System.Drawing.Point(96, 6)
        Me.lblRPP.Name = "lblRPP"
        Me.lblRPP.Size = New System.Drawing.Size(89, 13)
        Me.lblRPP.TabIndex = 41
        Me.lblRPP.Text = "Results Per Page"
        '
        'ucDBPager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.cbxRPP)
        Me.Controls.Add(Me.cbxPages)
        Me.Controls.Add(Me.lblPage)
        Me.Controls.Add(Me.lblRPP)
        Me.Name = "ucDBPager"
        Me.Size = New System.Drawing.Size(234, 27)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxRPP As System.Windows.Forms.ComboBox
    Friend WithEvents cbxPages As System.Windows.Forms.ComboBox
    Friend WithEvents lblPage As System.Windows.Forms.Label
    Friend WithEvents lblRPP As System.Windows.Forms.Label

End Class
