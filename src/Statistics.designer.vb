<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Statistics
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
        Me.chStartTime = New System.Windows.Forms.ColumnHeader()
        Me.t = New System.Windows.Forms.Timer(Me.components)
        Me.tlv = New TSSIFL.UIControl.TListView()
        Me.chGrade = New System.Windows.Forms.ColumnHeader()
        Me.chScore = New System.Windows.Forms.ColumnHeader()
        Me.chEndTime = New System.Windows.Forms.ColumnHeader()
        Me.chPrompt = New System.Windows.Forms.ColumnHeader()
        Me.chSDuration = New System.Windows.Forms.ColumnHeader()
        Me.chADuration = New System.Windows.Forms.ColumnHeader()
        Me.il = New System.Windows.Forms.ImageList(Me.components)
        Me.bDel = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lGradeP = New System.Windows.Forms.Label()
        Me.lGrade = New System.Windows.Forms.Label()
        Me.lScoreP = New System.Windows.Forms.Label()
        Me.lScore = New System.Windows.Forms.Label()
        Me.lTimesP = New System.Windows.Forms.Label()
        Me.lTimes = New System.Windows.Forms.Label()
        Me.lSDurationP = New System.Windows.Forms.Label()
        Me.lSDuration = New System.Windows.Forms.Label()
        Me.lADurationP = New System.Windows.Forms.Label()
        Me.lADuration = New System.Windows.Forms.Label()
        Me.dtpT = New System.Windows.Forms.DateTimePicker()
        Me.dtpF = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pb = New System.Windows.Forms.PictureBox()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chStartTime
        '
        Me.chStartTime.Text = "start_time"
        Me.chStartTime.Width = 130
        '
        't
        '
        Me.t.Enabled = True
        Me.t.Interval = 60000
        '
        'tlv
        '
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chGrade, Me.chScore, Me.chStartTime, Me.chEndTime, Me.chPrompt, Me.chSDuration, Me.chADuration})
        Me.tlv.FullRowSelect = True
        Me.tlv.GridLines = True
        Me.tlv.HideSelection = False
        Me.tlv.Location = New System.Drawing.Point(9, 185)
        Me.tlv.Name = "tlv"
        Me.tlv.Size = New System.Drawing.Size(943, 368)
        Me.tlv.SmallImageList = Me.il
        Me.tlv.TabIndex = 11
        Me.tlv.UseCompatibleStateImageBehavior = False
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'chGrade
        '
        Me.chGrade.Text = "grade"
        Me.chGrade.Width = 93
        '
        'chScore
        '
        Me.chScore.Text = "score"
        Me.chScore.Width = 73
        '
        'chEndTime
        '
        Me.chEndTime.Text = "end_time"
        Me.chEndTime.Width = 130
        '
        'chPrompt
        '
        Me.chPrompt.Text = "prompt"
        Me.chPrompt.Width = 160
        '
        'chSDuration
        '
        Me.chSDuration.Text = "should_duration"
        Me.chSDuration.Width = 160
        '
        'chADuration
        '
        Me.chADuration.Text = "actual_duration"
        Me.chADuration.Width = 170
        '
        'il
        '
        Me.il.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.il.ImageSize = New System.Drawing.Size(24, 24)
        Me.il.TransparentColor = System.Drawing.Color.Transparent
        '
        'bDel
        '
        Me.bDel.Location = New System.Drawing.Point(653, 562)
        Me.bDel.Name = "bDel"
        Me.bDel.Size = New System.Drawing.Size(145, 29)
        Me.bDel.TabIndex = 12
        Me.bDel.Text = "del_rows"
        Me.bDel.UseVisualStyleBackColor = True
        '
        'bCancel
        '
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(807, 562)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(145, 29)
        Me.bCancel.TabIndex = 13
        Me.bCancel.Text = "cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 14)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "detail"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 73)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 14)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "summary"
        '
        'lGradeP
        '
        Me.lGradeP.AutoSize = True
        Me.lGradeP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lGradeP.Location = New System.Drawing.Point(9, 101)
        Me.lGradeP.Name = "lGradeP"
        Me.lGradeP.Size = New System.Drawing.Size(42, 14)
        Me.lGradeP.TabIndex = 27
        Me.lGradeP.Text = "grade"
        '
        'lGrade
        '
        Me.lGrade.AutoSize = True
        Me.lGrade.Location = New System.Drawing.Point(110, 101)
        Me.lGrade.Name = "lGrade"
        Me.lGrade.Size = New System.Drawing.Size(87, 14)
        Me.lGrade.TabIndex = 27
        Me.lGrade.Text = "Ausgezeichnet"
        '
        'lScoreP
        '
        Me.lScoreP.AutoSize = True
        Me.lScoreP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lScoreP.Location = New System.Drawing.Point(206, 101)
        Me.lScoreP.Name = "lScoreP"
        Me.lScoreP.Size = New System.Drawing.Size(39, 14)
        Me.lScoreP.TabIndex = 27
        Me.lScoreP.Text = "score"
        '
        'lScore
        '
        Me.lScore.AutoSize = True
        Me.lScore.Location = New System.Drawing.Point(292, 101)
        Me.lScore.Name = "lScore"
        Me.lScore.Size = New System.Drawing.Size(28, 14)
        Me.lScore.TabIndex = 27
        Me.lScore.Text = "100"
        '
        'lTimesP
        '
        Me.lTimesP.AutoSize = True
        Me.lTimesP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lTimesP.Location = New System.Drawing.Point(329, 101)
        Me.lTimesP.Name = "lTimesP"
        Me.lTimesP.Size = New System.Drawing.Size(82, 14)
        Me.lTimesP.TabIndex = 27
        Me.lTimesP.Text = "break_times"
        '
        'lTimes
        '
        Me.lTimes.AutoSize = True
        Me.lTimes.Location = New System.Drawing.Point(447, 101)
        Me.lTimes.Name = "lTimes"
        Me.lTimes.Size = New System.Drawing.Size(21, 14)
        Me.lTimes.TabIndex = 27
        Me.lTimes.Text = "12"
        '
        'lSDurationP
        '
        Me.lSDurationP.AutoSize = True
        Me.lSDurationP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lSDurationP.Location = New System.Drawing.Point(9, 129)
        Me.lSDurationP.Name = "lSDurationP"
        Me.lSDurationP.Size = New System.Drawing.Size(109, 14)
        Me.lSDurationP.TabIndex = 27
        Me.lSDurationP.Text = "should_duration"
        '
        'lSDuration
        '
        Me.lSDuration.AutoSize = True
        Me.lSDuration.Location = New System.Drawing.Point(267, 129)
        Me.lSDuration.Name = "lSDuration"
        Me.lSDuration.Size = New System.Drawing.Size(35, 14)
        Me.lSDuration.TabIndex = 27
        Me.lSDuration.Text = "1000"
        '
        'lADurationP
        '
        Me.lADurationP.AutoSize = True
        Me.lADurationP.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lADurationP.Location = New System.Drawing.Point(311, 129)
        Me.lADurationP.Name = "lADurationP"
        Me.lADurationP.Size = New System.Drawing.Size(105, 14)
        Me.lADurationP.TabIndex = 27
        Me.lADurationP.Text = "actual_duration"
        '
        'lADuration
        '
        Me.lADuration.AutoSize = True
        Me.lADuration.Location = New System.Drawing.Point(584, 129)
        Me.lADuration.Name = "lADuration"
        Me.lADuration.Size = New System.Drawing.Size(35, 14)
        Me.lADuration.TabIndex = 27
        Me.lADuration.Text = "1000"
        '
        'dtpT
        '
        Me.dtpT.CustomFormat = "MMM dd, yyyy"
        Me.dtpT.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpT.Location = New System.Drawing.Point(276, 32)
        Me.dtpT.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpT.Name = "dtpT"
        Me.dtpT.Size = New System.Drawing.Size(238, 22)
        Me.dtpT.TabIndex = 32
        '
        'dtpF
        '
        Me.dtpF.CustomFormat = "MMM dd, yyyy"
        Me.dtpF.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpF.Location = New System.Drawing.Point(9, 32)
        Me.dtpF.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpF.Name = "dtpF"
        Me.dtpF.Size = New System.Drawing.Size(238, 22)
        Me.dtpF.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(256, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 14)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "-"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 14)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "fil"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(-5, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1200, 1)
        Me.Label1.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(-130, 155)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(1200, 1)
        Me.Label6.TabIndex = 35
        '
        'pb
        '
        Me.pb.Location = New System.Drawing.Point(77, 96)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(24, 24)
        Me.pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pb.TabIndex = 26
        Me.pb.TabStop = False
        '
        'Statistics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(961, 598)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpT)
        Me.Controls.Add(Me.dtpF)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lADuration)
        Me.Controls.Add(Me.lSDuration)
        Me.Controls.Add(Me.lADurationP)
        Me.Controls.Add(Me.lTimes)
        Me.Controls.Add(Me.lSDurationP)
        Me.Controls.Add(Me.lScore)
        Me.Controls.Add(Me.lTimesP)
        Me.Controls.Add(Me.lGrade)
        Me.Controls.Add(Me.lScoreP)
        Me.Controls.Add(Me.lGradeP)
        Me.Controls.Add(Me.pb)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tlv)
        Me.Controls.Add(Me.bDel)
        Me.Controls.Add(Me.bCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Statistics"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "statistics"
        CType(Me.pb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chStartTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents t As Timer
    Friend WithEvents chEndTime As ColumnHeader
    Friend WithEvents chPrompt As ColumnHeader
    Friend WithEvents chSDuration As ColumnHeader
    Friend WithEvents chADuration As ColumnHeader
    Friend WithEvents chScore As ColumnHeader
    Friend WithEvents bDel As Button
    Friend WithEvents bCancel As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents il As ImageList
    Friend WithEvents chGrade As ColumnHeader
    Friend WithEvents pb As PictureBox
    Friend WithEvents lGradeP As Label
    Friend WithEvents lGrade As Label
    Friend WithEvents lScoreP As Label
    Friend WithEvents lScore As Label
    Friend WithEvents lTimesP As Label
    Friend WithEvents lTimes As Label
    Friend WithEvents lSDurationP As Label
    Friend WithEvents lSDuration As Label
    Friend WithEvents lADurationP As Label
    Friend WithEvents lADuration As Label
    Friend WithEvents dtpT As DateTimePicker
    Friend WithEvents dtpF As DateTimePicker
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents tlv As TSSIFL.UIControl.TListView
End Class
