<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Me.components = New System.ComponentModel.Container
        Me.pbProdLogo = New System.Windows.Forms.PictureBox
        Me.pbCompLogo = New System.Windows.Forms.PictureBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.lCUName = New System.Windows.Forms.Label
        Me.lLicensed = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lCopyright = New System.Windows.Forms.Label
        Me.lVer = New System.Windows.Forms.Label
        Me.lMember = New System.Windows.Forms.Label
        Me.lLicenseType = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pbProdLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbCompLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbProdLogo
        '
        Me.pbProdLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbProdLogo.Image = Global.My.Resources.Resources.logo134
        Me.pbProdLogo.Location = New System.Drawing.Point(0, 0)
        Me.pbProdLogo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.pbProdLogo.Name = "pbProdLogo"
        Me.pbProdLogo.Size = New System.Drawing.Size(134, 134)
        Me.pbProdLogo.TabIndex = 0
        Me.pbProdLogo.TabStop = False
        '
        'pbCompLogo
        '
        Me.pbCompLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbCompLogo.Image = Global.My.Resources.Resources.complogo
        Me.pbCompLogo.Location = New System.Drawing.Point(468, -1)
        Me.pbCompLogo.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.pbCompLogo.Name = "pbCompLogo"
        Me.pbCompLogo.Size = New System.Drawing.Size(141, 56)
        Me.pbCompLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbCompLogo.TabIndex = 1
        Me.pbCompLogo.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.lCUName)
        Me.Panel1.Controls.Add(Me.lLicensed)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lCopyright)
        Me.Panel1.Controls.Add(Me.lVer)
        Me.Panel1.Controls.Add(Me.lMember)
        Me.Panel1.Controls.Add(Me.lLicenseType)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.pbCompLogo)
        Me.Panel1.Controls.Add(Me.pbProdLogo)
        Me.Panel1.Location = New System.Drawing.Point(9, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(610, 196)
        Me.Panel1.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(292, 600)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lCUName
        '
        Me.lCUName.AutoSize = True
        Me.lCUName.ForeColor = System.Drawing.Color.Blue
        Me.lCUName.Location = New System.Drawing.Point(9, 169)
        Me.lCUName.Name = "lCUName"
        Me.lCUName.Size = New System.Drawing.Size(84, 16)
        Me.lCUName.TabIndex = 15
        Me.lCUName.Text = "Licensed to..."
        '
        'lLicensed
        '
        Me.lLicensed.AutoSize = True
        Me.lLicensed.Location = New System.Drawing.Point(9, 144)
        Me.lLicensed.Name = "lLicensed"
        Me.lLicensed.Size = New System.Drawing.Size(157, 16)
        Me.lLicensed.TabIndex = 14
        Me.lLicensed.Text = "This product is licensed to"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(-20, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(640, 1)
        Me.Label2.TabIndex = 13
        '
        'lCopyright
        '
        Me.lCopyright.AutoSize = True
        Me.lCopyright.Location = New System.Drawing.Point(137, 109)
        Me.lCopyright.Name = "lCopyright"
        Me.lCopyright.Size = New System.Drawing.Size(74, 16)
        Me.lCopyright.TabIndex = 5
        Me.lCopyright.Text = "Copyright..."
        '
        'lVer
        '
        Me.lVer.AutoSize = True
        Me.lVer.Location = New System.Drawing.Point(137, 84)
        Me.lVer.Name = "lVer"
        Me.lVer.Size = New System.Drawing.Size(40, 16)
        Me.lVer.TabIndex = 4
        Me.lVer.Text = "Ver..."
        '
        'lMember
        '
        Me.lMember.AutoSize = True
        Me.lMember.Location = New System.Drawing.Point(137, 59)
        Me.lMember.Name = "lMember"
        Me.lMember.Size = New System.Drawing.Size(67, 16)
        Me.lMember.TabIndex = 4
        Me.lMember.Text = "Member..."
        '
        'lLicenseType
        '
        Me.lLicenseType.AutoSize = True
        Me.lLicenseType.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lLicenseType.ForeColor = System.Drawing.Color.Red
        Me.lLicenseType.Location = New System.Drawing.Point(137, 34)
        Me.lLicenseType.Name = "lLicenseType"
        Me.lLicenseType.Size = New System.Drawing.Size(144, 16)
        Me.lLicenseType.TabIndex = 3
        Me.lLicenseType.Text = "16 Days Trial Version"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(137, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "PC WorkBreak"
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button1
        Me.ClientSize = New System.Drawing.Size(629, 214)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PC WorkBreak"
        CType(Me.pbProdLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbCompLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbProdLogo As System.Windows.Forms.PictureBox
    Friend WithEvents pbCompLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lLicenseType As System.Windows.Forms.Label
    Friend WithEvents lVer As System.Windows.Forms.Label
    Friend WithEvents lMember As System.Windows.Forms.Label
    Friend WithEvents lCopyright As System.Windows.Forms.Label
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lLicensed As System.Windows.Forms.Label
    Friend WithEvents lCUName As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
