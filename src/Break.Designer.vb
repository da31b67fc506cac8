<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Break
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

    Friend WithEvents b As System.Windows.Forms.Button
    Friend WithEvents pb As System.Windows.Forms.PictureBox
    Friend WithEvents lPrompt As System.Windows.Forms.Label
    Friend WithEvents lCountdown As System.Windows.Forms.Label
    Friend WithEvents t As System.Windows.Forms.Timer
    Friend WithEvents l As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.b = New System.Windows.Forms.Button
        Me.pb = New System.Windows.Forms.PictureBox
        Me.lPrompt = New System.Windows.Forms.Label
        Me.lCountdown = New System.Windows.Forms.Label
        Me.t = New System.Windows.Forms.Timer(Me.components)
        Me.l = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        CType(Me.pb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'b
        '
        Me.b.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.b.Location = New System.Drawing.Point(434, 504)
        Me.b.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.b.Name = "b"
        Me.b.Size = New System.Drawing.Size(174, 42)
        Me.b.TabIndex = 1
        Me.b.Text = "cancel"
        Me.b.UseVisualStyleBackColor = True
        '
        'pb
        '
        Me.pb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pb.Location = New System.Drawing.Point(8, 45)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(600, 450)
        Me.pb.TabIndex = 1
        Me.pb.TabStop = False
        '
        'lPrompt
        '
        Me.lPrompt.Font = New System.Drawing.Font("Tahoma", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lPrompt.ForeColor = System.Drawing.Color.Green
        Me.lPrompt.Location = New System.Drawing.Point(9, 9)
        Me.lPrompt.Name = "lPrompt"
        Me.lPrompt.Size = New System.Drawing.Size(600, 27)
        Me.lPrompt.TabIndex = 2
        Me.lPrompt.Text = "It's time to have a break."
        '
        'lCountdown
        '
        Me.lCountdown.AutoSize = True
        Me.lCountdown.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lCountdown.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lCountdown.Location = New System.Drawing.Point(319, 504)
        Me.lCountdown.Name = "lCountdown"
        Me.lCountdown.Size = New System.Drawing.Size(106, 42)
        Me.lCountdown.TabIndex = 3
        Me.lCountdown.Text = "00:00"
        '
        't
        '
        Me.t.Enabled = True
        Me.t.Interval = 1000
        '
        'l
        '
        Me.l.Font = New System.Drawing.Font("Tahoma", 26.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.l.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.l.Location = New System.Drawing.Point(9, 504)
        Me.l.Name = "l"
        Me.l.Size = New System.Drawing.Size(301, 42)
        Me.l.TabIndex = 4
        Me.l.Text = "time_remaining"
        Me.l.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(89, 150)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(73, 22)
        Me.TextBox1.TabIndex = 0
        '
        'Break
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 559)
        Me.ControlBox = False
        Me.Controls.Add(Me.l)
        Me.Controls.Add(Me.lCountdown)
        Me.Controls.Add(Me.lPrompt)
        Me.Controls.Add(Me.pb)
        Me.Controls.Add(Me.b)
        Me.Controls.Add(Me.TextBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Break"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        CType(Me.pb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
