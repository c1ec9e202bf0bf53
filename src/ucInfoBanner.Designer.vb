<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucInfoBanner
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
        Me.wbADs = New System.Windows.Forms.WebBrowser
        Me.pnlProgress = New System.Windows.Forms.Panel
        Me.pbProgress = New System.Windows.Forms.ProgressBar
        Me.lblProgress = New System.Windows.Forms.Label
        Me.wbUpdates = New System.Windows.Forms.WebBrowser
        Me.pnlProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'wbADs
        '
        Me.wbADs.Location = New System.Drawing.Point(29, 29)
        Me.wbADs.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbADs.Name = "wbADs"
        Me.wbADs.ScrollBarsEnabled = False
        Me.wbADs.Size = New System.Drawing.Size(468, 60)
        Me.wbADs.TabIndex = 5
        Me.wbADs.Url = New System.Uri("", System.UriKind.Relative)
        '
        'pnlProgress
        '
        Me.pnlProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlProgress.Controls.Add(Me.pbProgress)
        Me.pnlProgress.Controls.Add(Me.lblProgress)
        Me.pnlProgress.Location = New System.Drawing.Point(29, 188)
        Me.pnlProgress.Name = "pnlProgress"
        Me.pnlProgress.Size = New System.Drawing.Size(468, 60)
        Me.pnlProgress.TabIndex = 6
        '
        'pbProgress
        '
        Me.pbProgress.Location = New System.Drawing.Point(13, 26)
        Me.pbProgress.Name = "pbProgress"
        Me.pbProgress.Size = New System.Drawing.Size(441, 23)
        Me.pbProgress.TabIndex = 1
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgress.Location = New System.Drawing.Point(11, 7)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(100, 13)
        Me.lblProgress.TabIndex = 0
        Me.lblProgress.Text = "[Progress Name]"
        '
        'wbUpdates
        '
        Me.wbUpdates.Location = New System.Drawing.Point(29, 108)
        Me.wbUpdates.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbUpdates.Name = "wbUpdates"
        Me.wbUpdates.ScrollBarsEnabled = False
        Me.wbUpdates.Size = New System.Drawing.Size(468, 60)
        Me.wbUpdates.TabIndex = 7
        Me.wbUpdates.Url = New System.Uri("", System.UriKind.Relative)
        '
        'ucInfoBanner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.wbUpdates)
        Me.Controls.Add(Me.pnlProgress)
        Me.Controls.Add(Me.wbADs)
        Me.Name = "ucInfoBanner"
        Me.Size = New System.Drawing.Size(781, 594)
        Me.pnlProgress.ResumeLayout(False)
        Me.pnlProgress.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents wbADs As System.Windows.Forms.WebBrowser
    Friend WithEvents pnlProgress As System.Windows.Forms.Panel
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents pbProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents wbUpdates As System.Windows.Forms.WebBrowser

End Class
