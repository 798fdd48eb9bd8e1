<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        components = New ComponentModel.Container()
        lblTitle = New Label()
        btnCheck = New Button()
        btnNew = New Button()
        lblResult = New Label()
        cmbDifficulty = New ComboBox()
        chkMixedMode = New CheckBox()
        chkCustomRange = New CheckBox()
        nudMin = New NumericUpDown()
        nudMax = New NumericUpDown()
        Label1 = New Label()
        Label2 = New Label()
        chkNegativeNumbers = New CheckBox()
        lblScore = New Label()
        tmrQuestion = New Timer(components)
        lblTimer = New Label()
        lblStreak = New Label()
        lblHighScore = New Label()
        lblKeyboardHint = New Label()
        btnHint = New Button()
        lblHint = New Label()
        lblSteps = New Label()
        lblProgress = New Label()
        cmbPracticeMode = New ComboBox()
        Label3 = New Label()
        Label4 = New Label()
        lblHistory = New Label()
        GroupBox1 = New GroupBox()
        lblOperation = New Label()
        txtAnswer = New TextBox()
        lblQuestion = New Label()
        GroupBox2 = New GroupBox()
        btnDailyExit = New Button()
        btnDaily = New Button()
        btnRestart = New Button()
        GroupBox3 = New GroupBox()
        lblAdaptive = New Label()
        GroupBox4 = New GroupBox()
        chkSaveProgress = New CheckBox()
        lblStats = New Label()
        lblBadges = New Label()
        CType(nudMin, ComponentModel.ISupportInitialize).BeginInit()
        CType(nudMax, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox1.SuspendLayout()
        GroupBox2.SuspendLayout()
        GroupBox3.SuspendLayout()
        GroupBox4.SuspendLayout()
        SuspendLayout()
        ' 
        ' lblTitle
        ' 
        lblTitle.Font = New Font("Segoe UI", 18F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblTitle.Location = New Point(12, 9)
        lblTitle.Name = "lblTitle"
        lblTitle.Size = New Size(904, 40)
        lblTitle.TabIndex = 1
        lblTitle.Text = "Mathematics  –  the Beginning"
        lblTitle.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' btnCheck
        ' 
        btnCheck.AutoSize = True
        btnCheck.Location = New Point(6, 25)
        btnCheck.Name = "btnCheck"
        btnCheck.Size = New Size(129, 33)
        btnCheck.TabIndex = 4
        btnCheck.Text = "Check Answer"
        btnCheck.UseVisualStyleBackColor = True
        ' 
        ' btnNew
        ' 
        btnNew.AutoSize = True
        btnNew.Location = New Point(6, 65)
        btnNew.Name = "btnNew"
        btnNew.Size = New Size(129, 33)
        btnNew.TabIndex = 5
        btnNew.Text = "New Question"
        btnNew.UseVisualStyleBackColor = True
        ' 
        ' lblResult
        ' 
        lblResult.AutoSize = True
        lblResult.Font = New Font("Segoe UI", 24F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblResult.Location = New Point(12, 215)
        lblResult.Name = "lblResult"
        lblResult.Size = New Size(142, 54)
        lblResult.TabIndex = 6
        lblResult.Text = " Result"
        ' 
        ' cmbDifficulty
        ' 
        cmbDifficulty.FormattingEnabled = True
        cmbDifficulty.Location = New Point(6, 39)
        cmbDifficulty.Name = "cmbDifficulty"
        cmbDifficulty.Size = New Size(161, 31)
        cmbDifficulty.TabIndex = 8
        ' 
        ' chkMixedMode
        ' 
        chkMixedMode.AutoSize = True
        chkMixedMode.Location = New Point(6, 173)
        chkMixedMode.Name = "chkMixedMode"
        chkMixedMode.Size = New Size(127, 27)
        chkMixedMode.TabIndex = 9
        chkMixedMode.Text = "Mixed Mode"
        chkMixedMode.UseVisualStyleBackColor = True
        ' 
        ' chkCustomRange
        ' 
        chkCustomRange.AutoSize = True
        chkCustomRange.Location = New Point(6, 202)
        chkCustomRange.Name = "chkCustomRange"
        chkCustomRange.Size = New Size(212, 27)
        chkCustomRange.TabIndex = 10
        chkCustomRange.Text = "Custom Number Range"
        chkCustomRange.UseVisualStyleBackColor = True
        ' 
        ' nudMin
        ' 
        nudMin.Location = New Point(50, 235)
        nudMin.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        nudMin.Name = "nudMin"
        nudMin.Size = New Size(120, 30)
        nudMin.TabIndex = 11
        ' 
        ' nudMax
        ' 
        nudMax.Location = New Point(50, 270)
        nudMax.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        nudMax.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nudMax.Name = "nudMax"
        nudMax.Size = New Size(120, 30)
        nudMax.TabIndex = 12
        nudMax.Value = New Decimal(New Integer() {10, 0, 0, 0})
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(13, 237)
        Label1.Name = "Label1"
        Label1.Size = New Size(43, 23)
        Label1.TabIndex = 13
        Label1.Text = "Min:"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(10, 272)
        Label2.Name = "Label2"
        Label2.Size = New Size(46, 23)
        Label2.TabIndex = 14
        Label2.Text = "Max:"
        ' 
        ' chkNegativeNumbers
        ' 
        chkNegativeNumbers.AutoSize = True
        chkNegativeNumbers.Location = New Point(6, 144)
        chkNegativeNumbers.Name = "chkNegativeNumbers"
        chkNegativeNumbers.Size = New Size(175, 27)
        chkNegativeNumbers.TabIndex = 15
        chkNegativeNumbers.Text = "Negative Numbers"
        chkNegativeNumbers.UseVisualStyleBackColor = True
        ' 
        ' lblScore
        ' 
        lblScore.AutoSize = True
        lblScore.Font = New Font("Segoe UI", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblScore.Location = New Point(2, 37)
        lblScore.Name = "lblScore"
        lblScore.Size = New Size(81, 28)
        lblScore.TabIndex = 16
        lblScore.Text = "Score: 0"
        ' 
        ' tmrQuestion
        ' 
        tmrQuestion.Interval = 1000
        ' 
        ' lblTimer
        ' 
        lblTimer.AutoSize = True
        lblTimer.Font = New Font("Segoe UI", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblTimer.Location = New Point(2, 15)
        lblTimer.Name = "lblTimer"
        lblTimer.Size = New Size(122, 28)
        lblTimer.TabIndex = 17
        lblTimer.Text = "Time Left: 10"
        ' 
        ' lblStreak
        ' 
        lblStreak.AutoSize = True
        lblStreak.Font = New Font("Segoe UI", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblStreak.Location = New Point(2, 59)
        lblStreak.Name = "lblStreak"
        lblStreak.Size = New Size(113, 28)
        lblStreak.TabIndex = 18
        lblStreak.Text = "🔥 Streak: 0"
        ' 
        ' lblHighScore
        ' 
        lblHighScore.AutoSize = True
        lblHighScore.Font = New Font("Segoe UI", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblHighScore.Location = New Point(2, 120)
        lblHighScore.Name = "lblHighScore"
        lblHighScore.Size = New Size(128, 28)
        lblHighScore.TabIndex = 19
        lblHighScore.Text = "High Score: 0"
        ' 
        ' lblKeyboardHint
        ' 
        lblKeyboardHint.AutoSize = True
        lblKeyboardHint.Font = New Font("Segoe UI", 7.8F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblKeyboardHint.Location = New Point(297, 628)
        lblKeyboardHint.Name = "lblKeyboardHint"
        lblKeyboardHint.Size = New Size(46, 17)
        lblKeyboardHint.TabIndex = 20
        lblKeyboardHint.Text = "Label3"
        ' 
        ' btnHint
        ' 
        btnHint.AutoSize = True
        btnHint.Location = New Point(6, 105)
        btnHint.Name = "btnHint"
        btnHint.Size = New Size(129, 33)
        btnHint.TabIndex = 21
        btnHint.Text = "Hint 💡"
        btnHint.UseVisualStyleBackColor = True
        ' 
        ' lblHint
        ' 
        lblHint.AutoSize = True
        lblHint.ForeColor = Color.Gray
        lblHint.Location = New Point(141, 110)
        lblHint.Name = "lblHint"
        lblHint.Size = New Size(37, 23)
        lblHint.TabIndex = 22
        lblHint.Text = "123"
        ' 
        ' lblSteps
        ' 
        lblSteps.BorderStyle = BorderStyle.FixedSingle
        lblSteps.Location = New Point(8, 521)
        lblSteps.Name = "lblSteps"
        lblSteps.Size = New Size(235, 113)
        lblSteps.TabIndex = 23
        lblSteps.Text = "Step-by-Step Explanation:"
        ' 
        ' lblProgress
        ' 
        lblProgress.BorderStyle = BorderStyle.FixedSingle
        lblProgress.Location = New Point(680, 60)
        lblProgress.Name = "lblProgress"
        lblProgress.Size = New Size(235, 111)
        lblProgress.TabIndex = 24
        lblProgress.Text = "📊 Progress Report:"
        ' 
        ' cmbPracticeMode
        ' 
        cmbPracticeMode.FormattingEnabled = True
        cmbPracticeMode.Location = New Point(6, 97)
        cmbPracticeMode.Name = "cmbPracticeMode"
        cmbPracticeMode.Size = New Size(161, 31)
        cmbPracticeMode.TabIndex = 25
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(2, 73)
        Label3.Name = "Label3"
        Label3.Size = New Size(123, 23)
        Label3.TabIndex = 26
        Label3.Text = "Practice Mode:"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Font = New Font("Segoe UI", 10.2F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label4.Location = New Point(2, 15)
        Label4.Name = "Label4"
        Label4.Size = New Size(80, 23)
        Label4.TabIndex = 27
        Label4.Text = "Difficulty:"
        ' 
        ' lblHistory
        ' 
        lblHistory.BorderStyle = BorderStyle.FixedSingle
        lblHistory.Location = New Point(681, 180)
        lblHistory.Name = "lblHistory"
        lblHistory.Size = New Size(235, 234)
        lblHistory.TabIndex = 28
        lblHistory.Text = "📜 Question History:"
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(lblOperation)
        GroupBox1.Controls.Add(txtAnswer)
        GroupBox1.Controls.Add(lblQuestion)
        GroupBox1.Location = New Point(8, 50)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New Size(280, 159)
        GroupBox1.TabIndex = 29
        GroupBox1.TabStop = False
        ' 
        ' lblOperation
        ' 
        lblOperation.AutoSize = True
        lblOperation.Font = New Font("Segoe UI", 10.2F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblOperation.Location = New Point(9, 102)
        lblOperation.Name = "lblOperation"
        lblOperation.Size = New Size(75, 23)
        lblOperation.TabIndex = 10
        lblOperation.Text = "Addition"
        ' 
        ' txtAnswer
        ' 
        txtAnswer.Location = New Point(10, 67)
        txtAnswer.Name = "txtAnswer"
        txtAnswer.Size = New Size(260, 30)
        txtAnswer.TabIndex = 9
        ' 
        ' lblQuestion
        ' 
        lblQuestion.Font = New Font("Segoe UI", 24F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblQuestion.Location = New Point(4, 10)
        lblQuestion.Name = "lblQuestion"
        lblQuestion.Size = New Size(275, 54)
        lblQuestion.TabIndex = 8
        lblQuestion.Text = "1 + 1 = ?"
        lblQuestion.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' GroupBox2
        ' 
        GroupBox2.Controls.Add(btnDailyExit)
        GroupBox2.Controls.Add(btnDaily)
        GroupBox2.Controls.Add(btnRestart)
        GroupBox2.Controls.Add(btnCheck)
        GroupBox2.Controls.Add(btnNew)
        GroupBox2.Controls.Add(btnHint)
        GroupBox2.Controls.Add(lblHint)
        GroupBox2.Location = New Point(8, 319)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New Size(445, 190)
        GroupBox2.TabIndex = 30
        GroupBox2.TabStop = False
        ' 
        ' btnDailyExit
        ' 
        btnDailyExit.AutoSize = True
        btnDailyExit.Location = New Point(269, 65)
        btnDailyExit.Name = "btnDailyExit"
        btnDailyExit.Size = New Size(170, 33)
        btnDailyExit.TabIndex = 24
        btnDailyExit.Text = "Exit Daily Challenge"
        btnDailyExit.UseVisualStyleBackColor = True
        ' 
        ' btnDaily
        ' 
        btnDaily.AutoSize = True
        btnDaily.Location = New Point(269, 25)
        btnDaily.Name = "btnDaily"
        btnDaily.Size = New Size(169, 33)
        btnDaily.TabIndex = 23
        btnDaily.Text = "Daily Challenge"
        btnDaily.UseVisualStyleBackColor = True
        ' 
        ' btnRestart
        ' 
        btnRestart.AutoSize = True
        btnRestart.Location = New Point(6, 144)
        btnRestart.Name = "btnRestart"
        btnRestart.Size = New Size(129, 33)
        btnRestart.TabIndex = 22
        btnRestart.Text = "Restart"
        btnRestart.UseVisualStyleBackColor = True
        ' 
        ' GroupBox3
        ' 
        GroupBox3.Controls.Add(lblAdaptive)
        GroupBox3.Controls.Add(lblTimer)
        GroupBox3.Controls.Add(lblScore)
        GroupBox3.Controls.Add(lblStreak)
        GroupBox3.Controls.Add(lblHighScore)
        GroupBox3.Location = New Point(293, 50)
        GroupBox3.Name = "GroupBox3"
        GroupBox3.Size = New Size(160, 159)
        GroupBox3.TabIndex = 31
        GroupBox3.TabStop = False
        ' 
        ' lblAdaptive
        ' 
        lblAdaptive.AutoSize = True
        lblAdaptive.Font = New Font("Segoe UI", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        lblAdaptive.Location = New Point(2, 81)
        lblAdaptive.Name = "lblAdaptive"
        lblAdaptive.Size = New Size(169, 28)
        lblAdaptive.TabIndex = 34
        lblAdaptive.Text = "Adaptive Bonus: 0"
        ' 
        ' GroupBox4
        ' 
        GroupBox4.Controls.Add(chkSaveProgress)
        GroupBox4.Controls.Add(Label4)
        GroupBox4.Controls.Add(cmbDifficulty)
        GroupBox4.Controls.Add(chkMixedMode)
        GroupBox4.Controls.Add(chkCustomRange)
        GroupBox4.Controls.Add(nudMin)
        GroupBox4.Controls.Add(nudMax)
        GroupBox4.Controls.Add(Label3)
        GroupBox4.Controls.Add(Label1)
        GroupBox4.Controls.Add(cmbPracticeMode)
        GroupBox4.Controls.Add(Label2)
        GroupBox4.Controls.Add(chkNegativeNumbers)
        GroupBox4.Location = New Point(459, 50)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Size = New Size(216, 459)
        GroupBox4.TabIndex = 32
        GroupBox4.TabStop = False
        ' 
        ' chkSaveProgress
        ' 
        chkSaveProgress.AutoSize = True
        chkSaveProgress.Location = New Point(6, 419)
        chkSaveProgress.Name = "chkSaveProgress"
        chkSaveProgress.Size = New Size(194, 27)
        chkSaveProgress.TabIndex = 28
        chkSaveProgress.Text = "Save Progress on Exit"
        chkSaveProgress.UseVisualStyleBackColor = True
        ' 
        ' lblStats
        ' 
        lblStats.BorderStyle = BorderStyle.FixedSingle
        lblStats.Location = New Point(681, 423)
        lblStats.Name = "lblStats"
        lblStats.Size = New Size(235, 96)
        lblStats.TabIndex = 33
        lblStats.Text = "📈 Statistics:"
        ' 
        ' lblBadges
        ' 
        lblBadges.BorderStyle = BorderStyle.FixedSingle
        lblBadges.Location = New Point(680, 528)
        lblBadges.Name = "lblBadges"
        lblBadges.Size = New Size(235, 106)
        lblBadges.TabIndex = 34
        lblBadges.Text = "🏆 Badges: None yet"
        ' 
        ' Form1
        ' 
        AutoScaleDimensions = New SizeF(9F, 23F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(927, 654)
        Controls.Add(lblBadges)
        Controls.Add(lblStats)
        Controls.Add(GroupBox4)
        Controls.Add(GroupBox3)
        Controls.Add(GroupBox2)
        Controls.Add(GroupBox1)
        Controls.Add(lblHistory)
        Controls.Add(lblProgress)
        Controls.Add(lblSteps)
        Controls.Add(lblKeyboardHint)
        Controls.Add(lblResult)
        Controls.Add(lblTitle)
        Font = New Font("Segoe UI", 10.2F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedSingle
        Margin = New Padding(3, 4, 3, 4)
        MaximizeBox = False
        Name = "Form1"
        StartPosition = FormStartPosition.CenterScreen
        Text = "Mathematics - (C) TelraZo"
        CType(nudMin, ComponentModel.ISupportInitialize).EndInit()
        CType(nudMax, ComponentModel.ISupportInitialize).EndInit()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        GroupBox2.ResumeLayout(False)
        GroupBox2.PerformLayout()
        GroupBox3.ResumeLayout(False)
        GroupBox3.PerformLayout()
        GroupBox4.ResumeLayout(False)
        GroupBox4.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents lblTitle As Label
    Friend WithEvents btnCheck As Button
    Friend WithEvents btnNew As Button
    Friend WithEvents lblResult As Label
    Friend WithEvents cmbDifficulty As ComboBox
    Friend WithEvents chkMixedMode As CheckBox
    Friend WithEvents chkCustomRange As CheckBox
    Friend WithEvents nudMin As NumericUpDown
    Friend WithEvents nudMax As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents chkNegativeNumbers As CheckBox
    Friend WithEvents lblScore As Label
    Friend WithEvents tmrQuestion As Timer
    Friend WithEvents lblTimer As Label
    Friend WithEvents lblStreak As Label
    Friend WithEvents lblHighScore As Label
    Friend WithEvents lblKeyboardHint As Label
    Friend WithEvents btnHint As Button
    Friend WithEvents lblHint As Label
    Friend WithEvents lblSteps As Label
    Friend WithEvents lblProgress As Label
    Friend WithEvents cmbPracticeMode As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents lblHistory As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblOperation As Label
    Friend WithEvents txtAnswer As TextBox
    Friend WithEvents lblQuestion As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents lblStats As Label
    Friend WithEvents btnRestart As Button
    Friend WithEvents lblAdaptive As Label
    Friend WithEvents btnDaily As Button
    Friend WithEvents btnDailyExit As Button
    Friend WithEvents lblBadges As Label
    Friend WithEvents chkSaveProgress As CheckBox
End Class
