<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ms = New System.Windows.Forms.MenuStrip()
        Me.miStatistics = New System.Windows.Forms.ToolStripMenuItem()
        Me.miAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.miUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.miLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.lNextP = New System.Windows.Forms.Label()
        Me.lNext = New System.Windows.Forms.Label()
        Me.lLicense = New System.Windows.Forms.Label()
        Me.t = New System.Windows.Forms.Timer(Me.components)
        Me.ms.SuspendLayout()
        Me.SuspendLayout()
        '
        'ms
        '
        Me.ms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.miStatistics, Me.miAbout, Me.miUpdate, Me.miLanguage})
        Me.ms.Location = New System.Drawing.Point(0, 0)
        Me.ms.Name = "ms"
        Me.ms.Size = New System.Drawing.Size(420, 24)
        Me.ms.TabIndex = 0
        '
        'miStatistics
        '
        Me.miStatistics.Name = "miStatistics"
        Me.miStatistics.Text = "statistics"
        '
        'miAbout
        '
        Me.miAbout.Name = "miAbout"
        Me.miAbout.Text = "about"
        '
        'miUpdate
        '
        Me.miUpdate.Name = "miUpdate"
        Me.miUpdate.Text = "check_update"
        '
        'miLanguage
        '
        Me.miLanguage.Name = "miLanguage"
        Me.miLanguage.Text = "language"
        '
        'lNextP
        '
        Me.lNextP.AutoSize = True
        Me.lNextP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lNextP.Location = New System.Drawing.Point(12, 40)
        Me.lNextP.Name = "lNextP"
        Me.lNextP.Size = New System.Drawing.Size(72, 14)
        Me.lNextP.TabIndex = 1
        Me.lNextP.Text = "next_break"
        '
        'lNext
        '
        Me.lNext.AutoSize = True
        Me.lNext.Location = New System.Drawing.Point(12, 62)
        Me.lNext.Name = "lNext"
        Me.lNext.Size = New System.Drawing.Size(0, 14)
        Me.lNext.TabIndex = 2
        '
        'lLicense
        '
        Me.lLicense.AutoSize = True
        Me.lLicense.Location = New System.Drawing.Point(12, 96)
        Me.lLicense.Name = "lLicense"
        Me.lLicense.Size = New System.Drawing.Size(0, 14)
        Me.lLicense.TabIndex = 3
        '
        't
        '
        Me.t.Enabled = True
        Me.t.Interval = 1000
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 180)
        Me.Controls.Add(Me.lLicense)
        Me.Controls.Add(Me.lNext)
        Me.Controls.Add(Me.lNextP)
        Me.Controls.Add(Me.ms)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.ms
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = EFN
        Me.ms.ResumeLayout(False)
        Me.ms.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ms As System.Windows.Forms.MenuStrip
    Friend WithEvents miStatistics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents miLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lNextP As System.Windows.Forms.Label
    Friend WithEvents lNext As System.Windows.Forms.Label
    Friend WithEvents lLicense As System.Windows.Forms.Label
    Friend WithEvents t As System.Windows.Forms.Timer
End Class
