Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a person would. The program's My.Settings go to a folder of this run's own,
''' emptied after each test, so no test reads or leaves the settings of another.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' A random folder name under the temp path, picked once per run and shared by every test;
    ''' Dispose deletes the whole folder, so each test begins with no settings file on disk.
    ''' </summary>
    Private Shared ReadOnly settingsDir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
    ''' <summary>
    ''' The order here matches the signs, names and hints arrays in the tests below, so index m
    ''' refers to the same operation in each; the mixed choice is left out.
    ''' </summary>
    Private Shared ReadOnly modes As String() = {"Addition Only", "Subtraction Only", "Multiplication Only", "Division Only"}
    ''' <summary>
    ''' Replaced in two tests by a freshly created form; Dispose closes whichever form is current at
    ''' that point.
    ''' </summary>
    Private form As Form1

    ''' <summary>
    ''' A shared constructor runs before the first instance constructor, so the variable is set
    ''' before any test touches My.Settings.
    ''' </summary>
    Shared Sub New()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", settingsDir)
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test and calls Dispose after it, so this setup runs
    ''' once per test.
    ''' </summary>
    Public Sub New()
        ' Reset comes before the form is built so the form starts from default values rather than
        ' from what an earlier test saved.
        MathBeginning.My.Settings.Reset()
        form = New Form1()
        ' Showing the form runs its load, which already yields a question: RightAnswerScores
        ' answers without clicking New Question first.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
        ' The Exists check covers a test that never wrote settings; the delete is recursive
        ' because the settings file sits below this folder.
        If IO.Directory.Exists(settingsDir) Then IO.Directory.Delete(settingsDir, True)
    End Sub

    ' The question as its three parts: first number, operator, second number.
    Private Function Question() As String()
        ' For example, "7 × 3 = ?" becomes "7 × 3" and then {"7", "×", "3"}. This relies on single
        ' spaces, and a negative number such as "-4" stays one token.
        Return form.lblQuestion.Text.Replace(" = ?", "").Split(" "c)
    End Function

    ''' <summary>
    ''' Recomputes the expected answer from the label, so the tests never need the form's own
    ''' answer.
    ''' </summary>
    Private Function Answer() As Integer
        Dim q = Question()
        Select Case q(1)
            Case "+" : Return CInt(q(0)) + CInt(q(2))
            Case "-" : Return CInt(q(0)) - CInt(q(2))
            Case "×" : Return CInt(q(0)) * CInt(q(2))
            ' Case Else covers "÷" with integer division, which is exact because division
            ' questions have a Mod b = 0. For example, "12 ÷ 4" gives 3.
            Case Else : Return CInt(q(0)) \ CInt(q(2))
        End Select
    End Function

    Private Sub Check(text As String)
        form.txtAnswer.Text = text
        ' Sets the text and then clicks Check, as a person would after typing.
        form.btnCheck.PerformClick()
    End Sub

    Private Sub AnswerRight(Optional times As Integer = 1)
        For i = 1 To times
            ' Each round clicks New Question first, so every answer goes to a fresh question;
            ' times = 3 gives three right answers in a row.
            form.btnNew.PerformClick()
            Check(Answer().ToString())
        Next
    End Sub

    Private Sub Miss()
        For i = 1 To 3
            ' Answer + 1 is always wrong, and three tries use up all attempts, as
            ' WrongAnswersOutOfAttemptsAndNotANumber shows; the current question stays and New
            ' Question is not clicked.
            Check((Answer() + 1).ToString())
        Next
    End Sub

    Private Sub Ask(mode As String)
        form.cmbPracticeMode.SelectedItem = mode
        ' Choosing a mode alone is not relied on to change the question; the click draws one in
        ' that mode.
        form.btnNew.PerformClick()
    End Sub

    ' Raises a control's event the way Windows Forms itself does, through its protected On… method.
    Private Shared Sub Raise(target As Object, method As String, e As EventArgs)
        ' NonPublic with Instance finds protected methods such as OnTick and OnKeyDown; a misspelt
        ' name gives Nothing and the Invoke then fails.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Private Sub Tick(times As Integer)
        For i = 1 To times
            ' Each call stands for one timer tick without waiting in real time;
            ' TimeRunsOutAfterSixtyTicks shows the count starts at 60.
            Raise(form.tmrQuestion, "OnTick", EventArgs.Empty)
        Next
    End Sub

    <Fact>
    Public Sub StartOpensForm1WithChoicesDailySetAndAQuestion()
        Dim app As New MathBeginning.My.MyApplication()
        Dim hidden = BindingFlags.NonPublic Or BindingFlags.Instance
        ' Invoking the protected OnCreateMainForm fills MainForm without starting the
        ' application's message loop.
        GetType(MathBeginning.My.MyApplication).GetMethod("OnCreateMainForm", hidden).Invoke(app, Nothing)
        ' The form from the constructor is closed and replaced, so Dispose closes the one the
        ' application created.
        form.Close()
        form = GetType(MathBeginning.My.MyApplication).GetProperty("MainForm", hidden).GetValue(app)
        form.Show()

        Assert.Equal({"Mixed (All Operations)", "Addition Only", "Subtraction Only", "Multiplication Only", "Division Only"}, form.cmbPracticeMode.Items.Cast(Of String)())
        Assert.Equal({"Easy", "Medium", "Hard"}, form.cmbDifficulty.Items.Cast(Of String)())
        Assert.Equal(Date.Today.ToShortDateString(), MathBeginning.My.Settings.DailyDate)
        ' The daily set is ten entries joined by "|". In the daily test, fields 1 and 2 of each
        ' entry, split on ",", are the two numbers.
        Assert.Equal(10, MathBeginning.My.Settings.DailyQuestions.Split("|"c).Length)
        Assert.Equal("High Score: 0", form.lblHighScore.Text)
        ' Digits on both sides, so the first question at default settings has no negative number.
        Assert.Matches("^\d+ [-+×÷] \d+ = \?$", form.lblQuestion.Text)
        Assert.True(form.tmrQuestion.Enabled)
    End Sub

    <Fact>
    Public Sub RightAnswerScores()
        ' New Question is not clicked, so this answers the question shown at start.
        Check(Answer().ToString())

        Assert.Equal("Correct! 😊", form.lblResult.Text)
        Assert.Equal("Score: 1", form.lblScore.Text)
        Assert.Equal("🔥 1 in a row!", form.lblStreak.Text)
        ' lblSteps ends its worked steps with "= answer".
        Assert.Contains($"= {Answer()}", form.lblSteps.Text)
        Assert.EndsWith($"{form.lblQuestion.Text} → Correct 😊", form.lblHistory.Text)

        ' Check and Enter again before New Question score nothing more.
        Check(Answer().ToString())
        ' Enter in the answer box goes through OnKeyDown; after a right answer, neither it nor a
        ' second Check adds to the score.
        Raise(form.txtAnswer, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Score: 1", form.lblScore.Text)
        ' Two lines: the history header and the single entry.
        Assert.Equal(2, form.lblHistory.Text.Split({vbCrLf}, StringSplitOptions.None).Length)
    End Sub

    <Fact>
    Public Sub WrongAnswersOutOfAttemptsAndNotANumber()
        Check("")
        Assert.Equal("Please enter a number!", form.lblResult.Text)
        ' Non-numeric input also turns the answer box misty rose.
        Assert.Equal(Color.MistyRose, form.txtAnswer.BackColor)
        Check("abc")
        Assert.Equal("Please enter a number!", form.lblResult.Text)

        ' One right answer first, so the last assertion shows that misses leave the score at 1.
        AnswerRight()
        form.btnNew.PerformClick()
        Check((Answer() + 1).ToString())
        ' The message keeps a space before its line break.
        Assert.Equal($"Try again ❌ {vbCrLf}(Attempt 1 of 3)", form.lblResult.Text)
        Check((Answer() + 1).ToString())
        Assert.EndsWith("(Attempt 2 of 3)", form.lblResult.Text)
        form.txtAnswer.Text = (Answer() + 1).ToString()
        ' The third wrong answer goes through Enter instead of the button and still counts as an
        ' attempt.
        Raise(form.txtAnswer, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal($"Out Of attempts! {vbCrLf}❌ The correct answer is {Answer()}", form.lblResult.Text)
        Assert.Equal("🔥 Streak: 0", form.lblStreak.Text)
        Assert.Equal("Score: 1", form.lblScore.Text)
    End Sub

    <Fact>
    Public Sub NewQuestionFollowsModeAndDifficulty()
        Dim signs = {"+", "-", "×", "÷"}
        Dim names = {"Addition", "Subtraction", "Multiplication", "Division"}
        For d = 0 To 2
            form.cmbDifficulty.SelectedIndex = d
            ' Easy, Medium and Hard, in index order, cap addition and subtraction at 10, 20 and
            ' 50, and multiplication and division at 5, 10 and 12.
            Dim addSubMax = {10, 20, 50}(d)
            Dim mulDivMax = {5, 10, 12}(d)
            For m = 0 To 3
                ' Thirty random draws for each pair test the bounds on many samples; they cannot
                ' prove them.
                For i = 1 To 30
                    Ask(modes(m))
                    Dim q = Question()
                    Dim a = CInt(q(0)), b = CInt(q(2))
                    Assert.Equal(signs(m), q(1))
                    Assert.Equal(names(m), form.lblOperation.Text)
                    Select Case m
                        Case 0 : Assert.True(a <= addSubMax AndAlso b <= addSubMax)
                        ' With b no larger than a, the difference is never negative while negative
                        ' numbers are off.
                        Case 1 : Assert.True(a <= addSubMax AndAlso b <= a)
                        Case 2 : Assert.True(a <= mulDivMax AndAlso b <= mulDivMax)
                        ' On Easy, for example, 20 ÷ 4 = 5 passes, while 30 ÷ 5 = 6 fails the
                        ' quotient bound.
                        Case 3 : Assert.True(b >= 1 AndAlso b <= mulDivMax AndAlso a Mod b = 0 AndAlso a \ b <= mulDivMax)
                    End Select
                Next
            Next
        Next
    End Sub

    <Fact>
    Public Sub NegativeNumbersMixedPracticeAndMixedModeLabel()
        form.chkNegativeNumbers.Checked = True
        Dim negative = False
        For i = 1 To 100
            Ask("Subtraction Only")
            ' Random draws: 100 subtraction questions are expected to give at least one negative
            ' answer.
            negative = negative OrElse Answer() < 0
        Next
        Assert.True(negative)

        Dim signs As New HashSet(Of String)()
        For i = 1 To 100
            Ask("Mixed (All Operations)")
            signs.Add(Question()(1))
        Next
        ' 100 mixed draws are expected to hit all four signs.
        Assert.Equal(4, signs.Count)

        ' Mixed Mode changes only the label; the sign still follows Division Only.
        form.chkMixedMode.Checked = True
        Ask("Division Only")
        Assert.Equal("Mixed Mode", form.lblOperation.Text)
        Assert.Equal("÷", Question()(1))
    End Sub

    <Fact>
    Public Sub CustomRangeDrawsFromMinToMax()
        form.chkCustomRange.Checked = True
        Assert.True(form.nudMin.Enabled AndAlso form.nudMax.Enabled)
        ' A range of 20 to 30 keeps both numbers of every addition question inside it.
        form.nudMin.Value = 20
        form.nudMax.Value = 30
        For i = 1 To 30
            Ask("Addition Only")
            Dim q = Question()
            Assert.InRange(CInt(q(0)), 20, 30)
            Assert.InRange(CInt(q(2)), 20, 30)
        Next
    End Sub

    <Fact>
    Public Sub CustomRangeRejectedOrUntickedGoesBackToDifficulty()
        form.chkCustomRange.Checked = True
        form.nudMin.Value = 50
        ' Min 50 and max 100 are accepted, and the first number stays at 50 or more.
        form.nudMax.Value = 100
        Ask("Addition Only")
        Assert.True(CInt(Question()(0)) >= 50)

        form.chkCustomRange.Checked = False
        Assert.False(form.nudMin.Enabled)
        Ask("Addition Only")
        ' With the box unticked, the default Easy bound of 10 applies again.
        Assert.True(CInt(Question()(0)) <= 10 AndAlso CInt(Question()(2)) <= 10)

        ' The message box waits for a click; a timer on this thread closes it from inside its loop.
        Dim closed = 0
        ' A Windows Forms Timer ticks on the UI thread, so it needs the dialog's own message loop
        ' to run while Ask is blocked.
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    ' ToList copies the open forms first, because closing a form
                                    ' changes Application.OpenForms during the loop.
                                    For Each other In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                                        other.Close()
                                        closed += 1
                                    Next
                                End Sub
        form.chkCustomRange.Checked = True
        ' Min 50 with max 20 is an inverted range, which the form rejects with one dialog.
        form.nudMax.Value = 20
        closer.Start()
        Ask("Addition Only")
        closer.Dispose()
        Assert.Equal(1, closed)
        ' After the rejection, custom range is unticked and questions fall back to Easy bounds.
        Assert.False(form.chkCustomRange.Checked)
        Assert.True(CInt(Question()(0)) <= 10 AndAlso CInt(Question()(2)) <= 10)
    End Sub

    <Fact>
    Public Sub TimeRunsOutAfterSixtyTicks()
        ' One right answer first, so after the timeout the stats show 2 questions and 50%
        ' accuracy.
        AnswerRight()
        form.btnNew.PerformClick()
        ' 59 ticks leave one second, and the result text stays unchanged until the last tick.
        Tick(59)
        Assert.Equal("Time Left: 1", form.lblTimer.Text)
        Assert.Equal("Type your answer", form.lblResult.Text)
        Tick(1)
        Assert.Equal($"⏰ Time's up! {vbCrLf}The correct answer is {Answer()}", form.lblResult.Text)
        Assert.Contains($"{form.lblQuestion.Text} → Time's Up ⏰ (Ans: {Answer()})", form.lblHistory.Text)
        Assert.Equal("🔥 Streak: 0", form.lblStreak.Text)
        Assert.Contains("Total Questions: 2", form.lblStats.Text)
        Assert.Contains("Accuracy: 50%", form.lblStats.Text)
        ' The timer stops once time is up.
        Assert.False(form.tmrQuestion.Enabled)
    End Sub

    <Fact>
    Public Sub HintForEachOperation()
        ' Key phrases of each hint, in the same order as modes.
        Dim hints = {"number bonds", "counting backward", "repeated addition", "divisor fit"}
        For m = 0 To 3
            Ask(modes(m))
            form.btnHint.PerformClick()
            Assert.Contains(hints(m), form.lblHint.Text)
        Next
    End Sub

    <Fact>
    Public Sub AdaptiveBonusRisesEveryThirdInARowAndFallsOnAMiss()
        ' In addition mode the bonus shows in the numbers drawn: Easy max 10 plus bonus 2 gives
        ' 12.
        form.cmbPracticeMode.SelectedItem = "Addition Only"
        AnswerRight(2)
        Assert.Equal("Adaptive Bonus: +0", form.lblAdaptive.Text)
        AnswerRight()
        Assert.Equal("Adaptive Bonus: +2", form.lblAdaptive.Text)
        Dim largest = 0
        For i = 1 To 100
            form.btnNew.PerformClick()
            largest = Math.Max(largest, Math.Max(CInt(Question()(0)), CInt(Question()(2))))
        Next
        ' 100 draws are expected to reach the new top of exactly 12.
        Assert.Equal(12, largest)

        Miss()
        ' One miss lowers the bonus from +2 to +1.
        Assert.Equal("Adaptive Bonus: +1", form.lblAdaptive.Text)
        AnswerRight(48)
        ' 48 answers in a row hold 16 sets of three; rising by two each, +1 would reach +33, yet
        ' +30 is expected, so the bonus stops rising at some point.
        Assert.Equal("Adaptive Bonus: +30", form.lblAdaptive.Text)
    End Sub

    <Fact>
    Public Sub ProgressStatisticsAndHistory()
        Ask("Addition Only")
        ' Kept for the history check, since later questions replace the label.
        Dim first = form.lblQuestion.Text
        Check(Answer().ToString())
        Ask("Subtraction Only")
        Miss()

        Assert.Contains("Addition: 100%", form.lblProgress.Text)
        Assert.Contains("Subtraction: 0%", form.lblProgress.Text)
        Assert.Contains("Total Questions: 2", form.lblStats.Text)
        Assert.Contains("Accuracy: 50%", form.lblStats.Text)
        ' History lists the newest first, below the header.
        Assert.Equal({"📜 Question History:", $"{form.lblQuestion.Text} → Wrong ❌ (Ans: {Answer()})", $"{first} → Correct 😊"},
                     form.lblHistory.Text.Split({vbCrLf}, StringSplitOptions.None))
    End Sub

    <Fact>
    Public Sub HistoryKeepsTenAndBadgesComeAtTheirThresholds()
        AnswerRight(9)
        ' After nine right answers, the streak badge is present and the ten-correct badge is not.
        Assert.Contains("Streak Master (5)", form.lblBadges.Text)
        Assert.DoesNotContain("10 Correct Answers", form.lblBadges.Text)
        AnswerRight()
        Assert.Contains("10 Correct Answers", form.lblBadges.Text)
        Assert.Contains("Perfect Score", form.lblBadges.Text)
        ' Ten in a row is not yet enough for Unstoppable; the eleventh answer earns it.
        Assert.DoesNotContain("Unstoppable (10)", form.lblBadges.Text)
        AnswerRight()
        Assert.Contains("Unstoppable (10)", form.lblBadges.Text)
        ' 11 right answers, but only the header and ten entries remain, so the oldest is dropped.
        Assert.Equal(11, form.lblHistory.Text.Split({vbCrLf}, StringSplitOptions.None).Length)
    End Sub

    <Fact>
    Public Sub HighScoreIsSavedAndShownAtTheNextStart()
        AnswerRight(2)
        form.btnRestart.PerformClick()
        ' A lower later score of 1 does not replace the saved 2.
        AnswerRight()
        Assert.Equal(2, MathBeginning.My.Settings.HighScore)
        ' Reload reads the settings back from disk, so the new form sees the stored value, not the
        ' in-memory one.
        MathBeginning.My.Settings.Reload()
        Dim other As New Form1()
        other.Show()
        Assert.Equal("High Score: 2", other.lblHighScore.Text)
        other.Close()
    End Sub

    <Fact>
    Public Sub RestartClearsAllButTheHighScore()
        AnswerRight(5)
        ' Set by hand so the test can show that Restart clears it.
        MathBeginning.My.Settings.HasSavedProgress = True
        form.btnRestart.PerformClick()

        Assert.Equal("Score: 0", form.lblScore.Text)
        Assert.Equal("🔥 Streak: 0", form.lblStreak.Text)
        Assert.Equal("Adaptive Bonus: +0", form.lblAdaptive.Text)
        Assert.Equal("📈 Statistics:", form.lblStats.Text)
        Assert.Equal("📜 Question History:", form.lblHistory.Text)
        Assert.Equal("🏆 Badges: None yet", form.lblBadges.Text)
        Assert.False(MathBeginning.My.Settings.HasSavedProgress)
        Assert.Equal("High Score: 5", form.lblHighScore.Text)
        Assert.Equal("Type your answer", form.lblResult.Text)
        Assert.True(form.tmrQuestion.Enabled)
    End Sub

    <Fact>
    Public Sub DailyChallengeRunsItsTenQuestionsThenUnlocks()
        Dim saved = MathBeginning.My.Settings.DailyQuestions.Split("|"c)
        form.btnDaily.PerformClick()
        Assert.Equal("🌟 Daily Challenge", form.lblTitle.Text)
        ' During the daily challenge, difficulty and range controls are disabled.
        Assert.False(form.cmbDifficulty.Enabled OrElse form.chkCustomRange.Enabled OrElse form.nudMin.Enabled)

        For i = 0 To 9
            Dim q = saved(i).Split(","c)
            ' Question i uses the numbers of saved entry i, in order.
            Assert.Equal({q(1), q(2)}, {Question()(0), Question()(2)})
            ' The first question is missed and nine are right, giving a score of 9.
            If i = 0 Then Miss() Else Check(Answer().ToString())
            form.btnNew.PerformClick()
        Next

        Assert.Equal("🎉 Daily Challenge" & vbCrLf & "Completed!", form.lblResult.Text)
        ' A Check after completion adds nothing to the score.
        Check(Answer().ToString())
        Assert.Equal("Score: 9", form.lblScore.Text)
        ' After the daily run this label has no plus sign, unlike "+0" elsewhere.
        Assert.Equal("Adaptive Bonus: 0", form.lblAdaptive.Text)
        Assert.True(form.cmbDifficulty.Enabled AndAlso form.chkCustomRange.Enabled)
        Assert.Equal("Math Practice", form.lblTitle.Text)
    End Sub

    <Fact>
    Public Sub DailySetIsTheSameAllDayAndExitGoesBackToPractice()
        Dim saved = MathBeginning.My.Settings.DailyQuestions
        ' The stored date is cleared, yet a new form must leave the saved daily set unchanged.
        MathBeginning.My.Settings.DailyDate = ""
        Dim other As New Form1()
        other.Show()
        other.Close()
        Assert.Equal(saved, MathBeginning.My.Settings.DailyQuestions)

        form.btnDaily.PerformClick()
        Check(Answer().ToString())
        ' Leaving after one answer brings back the practice title and controls.
        form.btnDailyExit.PerformClick()
        Assert.Equal("Math Practice", form.lblTitle.Text)
        Assert.True(form.cmbDifficulty.Enabled AndAlso form.chkCustomRange.Enabled)
        Ask("Multiplication Only")
        Assert.Equal("×", Question()(1))
    End Sub

    <Fact>
    Public Sub ProgressIsSavedOnExitAndRestoredAtTheNextStart()
        AnswerRight()
        Ask("Multiplication Only")
        Dim question = form.lblQuestion.Text
        ' Five ticks pass before saving, yet the restored timer shows 60.
        Tick(5)
        form.chkSaveProgress.Checked = True
        ' Save progress is ticked before Close, and Reload then reads what the close wrote.
        form.Close()

        MathBeginning.My.Settings.Reload()
        Assert.True(MathBeginning.My.Settings.HasSavedProgress)
        form = New Form1()
        form.Show()
        Assert.Equal("Score: 1", form.lblScore.Text)
        Assert.Equal("🔥 Streak: 1", form.lblStreak.Text)
        Assert.Equal(question, form.lblQuestion.Text)
        Assert.Equal("Multiplication", form.lblOperation.Text)
        Assert.Equal("Time Left: 60", form.lblTimer.Text)
        Assert.Contains("Total Questions: 1", form.lblStats.Text)
        ' The restored question still counts toward the multiplication progress and the history.
        Check(Answer().ToString())
        Assert.Contains("Multiplication: 100%", form.lblProgress.Text)
        Assert.Contains($"{question} → Correct 😊", form.lblHistory.Text)
    End Sub

End Class
