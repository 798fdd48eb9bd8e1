''' <summary>
''' Runs a timed arithmetic quiz on a Windows form. NewQuestion draws two operands within limits set
''' by SetDifficulty, and each question ends in btnCheck_Click or in the timer tick, where score,
''' streak, per-operation counts, statistics, history and badges are updated. An adaptive bonus
''' rises with streaks and falls with misses, and it widens the operand limits on the next question.
''' A daily challenge builds dailyQuestionCount questions from a date-based seed and stores them in
''' My.Settings under that day's date; while dailyMode is set, LoadDailyQuestion hands them out in
''' order. Closing the form can save session state to My.Settings, and Form1_Load restores it when
''' HasSavedProgress is set.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Shared generator for practice questions; daily questions use their own seeded Random, so
    ''' drawing from this one never changes the daily set.
    ''' </summary>
    Private rand As New Random()
    Private num1, num2 As Integer
    Private correctAnswer As Integer
    ''' <summary>
    ''' 0 is addition, 1 subtraction, 2 multiplication and 3 division; hints, explanations,
    ''' per-operation counters and the name lookup in LoadProgress all branch on this value.
    ''' </summary>
    Private operationType As Integer

    ''' <summary>
    ''' Inclusive upper bounds for operands, recomputed by SetDifficulty before every question;
    ''' mul/div get the smaller limit in each difficulty, e.g. Easy uses 10 for add/sub and 5 for
    ''' mul/div.
    ''' </summary>
    Private addSubMax As Integer
    Private mulDivMax As Integer

    ''' <summary>
    ''' customMin is the lower bound for every operand and for the division quotient, and it is 0
    ''' unless a valid custom range is active; customMax only feeds the two maxima.
    ''' </summary>
    Private customMin As Integer
    Private customMax As Integer

    ''' <summary>
    ''' attemptCount counts parsed answers to the current question and is reset to 0 by NewQuestion
    ''' and ResetQuestionUI; the answer that makes it reach maxAttempts, if wrong, ends the
    ''' question.
    ''' </summary>
    Private attemptCount As Integer = 0
    Private maxAttempts As Integer = 3

    Private score As Integer = 0
    ''' <summary>
    ''' timeLeft drops by one per timer tick from 60; questionStartTime keeps the starting value so
    ''' UpdateStatistics can take the difference as time spent.
    ''' </summary>
    Private timeLeft As Integer = 60
    Private streak As Integer = 0
    Private highScore As Integer = 0
    ''' <summary>
    ''' Per-operation counters: attempts grow once per question on its first parsed answer and
    ''' correct grows when the answer matches, so each pair gives accuracy per question rather than
    ''' per try.
    ''' </summary>
    Private addAttempts As Integer = 0
    Private addCorrect As Integer = 0
    Private subAttempts As Integer = 0
    Private subCorrect As Integer = 0
    Private mulAttempts As Integer = 0
    Private mulCorrect As Integer = 0
    Private divAttempts As Integer = 0
    Private divCorrect As Integer = 0
    ''' <summary>
    ''' Newest entry first, trimmed to ten by AddToHistory.
    ''' </summary>
    Private questionHistory As New List(Of String)()
    Private currentQuestionText As String
    Private totalQuestions As Integer = 0
    Private totalCorrect As Integer = 0
    Private totalTimeSpent As Integer = 0
    ''' <summary>
    ''' Set once a question ends by a right answer, the last miss or time-out; it makes
    ''' btnCheck_Click ignore further input and keeps UpdateStatistics from counting one question
    ''' twice.
    ''' </summary>
    Private questionCompleted As Boolean = False
    Private questionStartTime As Integer = 60
    ''' <summary>
    ''' Added to both maxima unless SetDifficulty is told to freeze it; AdjustAdaptiveDifficulty
    ''' keeps it between 0 and maxAdaptiveBonus.
    ''' </summary>
    Private adaptiveBonus As Integer = 0
    Private maxAdaptiveBonus As Integer = 30

    ''' <summary>
    ''' While set, NewQuestion serves the stored daily list in order and AdjustAdaptiveDifficulty
    ''' leaves the bonus alone.
    ''' </summary>
    Private dailyMode As Boolean = False
    Private dailyQuestions As New List(Of Question)()
    Private dailyIndex As Integer = 0
    Private dailySeed As Integer
    Private dailyQuestionCount As Integer = 10
    Private badges As New List(Of String)()
    ''' <summary>
    ''' Each flag makes sure its badge is added to the list once; only RestartQuiz clears them.
    ''' </summary>
    Private badge10Correct As Boolean = False
    Private badgePerfectScore As Boolean = False
    Private badgeStreak5 As Boolean = False
    Private badgeStreak10 As Boolean = False

    ''' <summary>
    ''' Zeroes score, streak, bonus, counters, statistics, history and badges, but keeps highScore
    ''' and the stored daily challenge.
    ''' </summary>
    Private Sub RestartQuiz()
        ' The timer is stopped before the reset so a tick cannot end the old question halfway
        ' through; NewQuestion starts it again.
        tmrQuestion.Stop()
        score = 0
        streak = 0
        adaptiveBonus = 0
        lblScore.Text = "Score: 0"
        lblStreak.Text = "🔥 Streak: 0"
        lblAdaptive.Text = "Adaptive Bonus: +0"
        timeLeft = 60
        questionStartTime = 60
        lblTimer.Text = "Time Left: 60"

        addAttempts = 0
        addCorrect = 0
        subAttempts = 0
        subCorrect = 0
        mulAttempts = 0
        mulCorrect = 0
        divAttempts = 0
        divCorrect = 0

        lblProgress.Text = "📊 Progress Report:"
        totalQuestions = 0
        totalCorrect = 0
        totalTimeSpent = 0
        lblStats.Text = "📈 Statistics:"
        questionHistory.Clear()
        lblHistory.Text = "📜 Question History:"
        lblResult.Text = ""
        lblHint.Text = ""
        lblSteps.Text = "Step-by-Step Explanation:"
        lblSteps.Visible = True
        badges.Clear()
        badge10Correct = False
        badgePerfectScore = False
        badgeStreak5 = False
        badgeStreak10 = False
        lblBadges.Text = "🏆 Badges: None yet"
        ' Clearing the flag and saving makes the next launch start with a fresh question instead
        ' of restoring this session.
        My.Settings.HasSavedProgress = False
        My.Settings.Save()

        ' Runs with the bonus now 0, so the first question after a restart uses the base limits.
        NewQuestion()
    End Sub

    ''' <summary>
    ''' Restores the values SaveProgress stored and redraws the labels from them; badges, history
    ''' and daily-mode state are not among these values, so they keep whatever they held before the
    ''' call.
    ''' </summary>
    Private Sub LoadProgress()
        score = My.Settings.Score
        streak = My.Settings.Streak

        num1 = My.Settings.Num1
        num2 = My.Settings.Num2
        correctAnswer = My.Settings.CorrectAnswer
        operationType = My.Settings.OperationType

        timeLeft = My.Settings.TimeLeft
        adaptiveBonus = My.Settings.AdaptiveBonus

        totalQuestions = My.Settings.TotalQuestions
        totalCorrect = My.Settings.TotalCorrect
        totalTimeSpent = My.Settings.TotalTimeSpent

        addAttempts = My.Settings.AddAttempts
        addCorrect = My.Settings.AddCorrect
        subAttempts = My.Settings.SubAttempts
        subCorrect = My.Settings.SubCorrect
        mulAttempts = My.Settings.MulAttempts
        mulCorrect = My.Settings.MulCorrect
        divAttempts = My.Settings.DivAttempts
        divCorrect = My.Settings.DivCorrect

        lblQuestion.Text = My.Settings.QuestionText
        currentQuestionText = lblQuestion.Text
        ' The stored operationType indexes this array directly, so it has to be 0 to 3.
        lblOperation.Text = New String() {"Addition", "Subtraction", "Multiplication", "Division"}(operationType)

        lblScore.Text = $"Score: {score}"
        lblStreak.Text = $"🔥 Streak: {streak}"
        lblTimer.Text = $"Time Left: {timeLeft}"
        lblAdaptive.Text = $"Adaptive Bonus: +{adaptiveBonus}"

        UpdateProgressReport()

        ' Same text as UpdateStatistics but without counting a question; accuracy uses floating
        ' division and CInt rounding, e.g. 7 of 9 is 77.8 and shows 78%.
        lblStats.Text =
    "📈 Statistics:" & vbCrLf &
    $"Total Questions: {totalQuestions}" & vbCrLf &
    $"Accuracy: {(If(totalQuestions = 0, 0, CInt(totalCorrect / totalQuestions * 100)))}%" & vbCrLf &
    $"Time Spent: {totalTimeSpent} sec"

        ' Clears the answer box, resets attemptCount and the countdown to 60, and starts the timer
        ' on the restored question.
        ResetQuestionUI()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The combo boxes are filled and given a selection before any question logic runs, because
        ' SetDifficulty and NewQuestion read their SelectedItem.
        cmbPracticeMode.Items.AddRange(New String() {
            "Mixed (All Operations)",
            "Addition Only",
            "Subtraction Only",
            "Multiplication Only",
            "Division Only"
            })
        cmbPracticeMode.SelectedIndex = 0
        cmbPracticeMode.DropDownStyle = ComboBoxStyle.DropDownList

        cmbDifficulty.Items.AddRange(New String() {"Easy", "Medium", "Hard"})
        cmbDifficulty.SelectedIndex = 0
        cmbDifficulty.DropDownStyle = ComboBoxStyle.DropDownList

        ' Loads today's stored daily set, or builds and stores a new one, at startup; dailyMode is
        ' switched back off so the first question shown comes from practice mode.
        dailyMode = True
        GenerateDailyChallenge()
        dailyMode = False

        chkCustomRange.Checked = False
        nudMin.Enabled = False
        nudMax.Enabled = False
        lblScore.Text = "Score: 0"
        lblKeyboardHint.Text = "Keyboard Support: Press Enter to submit the answer"

        highScore = My.Settings.HighScore
        lblHighScore.Text = $"High Score: {highScore}"
        lblTitle.ForeColor = Color.MediumVioletRed
        ' A saved session replaces the first practice question; otherwise a new one is drawn.
        If My.Settings.HasSavedProgress Then
            LoadProgress()
        Else
            NewQuestion()
        End If
    End Sub

    ''' <summary>
    ''' Sets addSubMax, mulDivMax and customMin for the next draw; freezeDifficulty drops the
    ''' adaptive bonus so the daily set depends only on difficulty or custom range. Example: Medium
    ''' with a bonus of 4 gives addSubMax 24 and mulDivMax 14.
    ''' </summary>
    Private Sub SetDifficulty(Optional freezeDifficulty As Boolean = False)
        Dim bonus As Integer = If(freezeDifficulty, 0, adaptiveBonus)

        If chkCustomRange.Checked Then
            customMin = nudMin.Value
            customMax = nudMax.Value

            If Not (customMin < customMax) Then
                MessageBox.Show("Minimum must be less than Maximum")
                ' Unchecking raises CheckedChanged, which also disables both spin boxes.
                chkCustomRange.Checked = False
                customMin = 0
            Else
                ' With a custom range, add/sub and mul/div share the same maximum plus the bonus.
                ' If the range is invalid, the box is unchecked, the minimum goes back to 0 and
                ' both maxima keep their previous values.
                addSubMax = customMax + bonus
                mulDivMax = customMax + bonus
            End If

        Else
            ' Without a custom range, operands start at 0; a difficulty text that matches no case
            ' leaves both maxima as they were.
            customMin = 0
            Select Case cmbDifficulty.SelectedItem.ToString()
                Case "Easy"
                    addSubMax = 10 + bonus
                    mulDivMax = 5 + bonus

                Case "Medium"
                    addSubMax = 20 + bonus
                    mulDivMax = 10 + bonus

                Case "Hard"
                    addSubMax = 50 + bonus
                    mulDivMax = 12 + bonus

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Draws a question for the selected practice mode, or in daily mode hands off to
    ''' LoadDailyQuestion. It then clears the answer box, attempt count and labels, resets the
    ''' countdown to 60 and starts the timer.
    ''' </summary>
    Private Sub NewQuestion()
        ' Runs first so the bounds reflect the current bonus and difficulty; in daily mode they
        ' are computed, but the stored question is used instead.
        SetDifficulty()
        questionCompleted = False

        If dailyMode Then
            LoadDailyQuestion()
            Return
        End If

        Select Case cmbPracticeMode.SelectedItem.ToString()
            Case "Addition Only"
                operationType = 0
            Case "Subtraction Only"
                operationType = 1
            Case "Multiplication Only"
                operationType = 2
            Case "Division Only"
                operationType = 3
            Case Else
                ' Mixed Mode (random)
                operationType = rand.Next(0, 4)
        End Select
        Select Case operationType
            Case 0
                lblOperation.Text = "Addition"
                ' Random.Next excludes its upper bound, hence +1: on Easy with no bonus, both
                ' operands range from 0 to 10.
                num1 = rand.Next(customMin, addSubMax + 1)
                num2 = rand.Next(customMin, addSubMax + 1)
                correctAnswer = num1 + num2
                lblQuestion.Text = $"{num1} + {num2} = ?"
                currentQuestionText = lblQuestion.Text

            Case 1
                lblOperation.Text = "Subtraction"
                num1 = rand.Next(customMin, addSubMax + 1)
                num2 = rand.Next(customMin, addSubMax + 1)

                ' The swap puts the larger operand first so the result is not negative, e.g. a
                ' draw of 3 and 7 becomes 7 - 3 = 4.
                If Not chkNegativeNumbers.Checked Then
                    If num2 > num1 Then
                        Dim temp As Integer = num1
                        num1 = num2
                        num2 = temp
                    End If
                End If

                correctAnswer = num1 - num2
                lblQuestion.Text = $"{num1} - {num2} = ?"
                currentQuestionText = lblQuestion.Text

            Case 2
                lblOperation.Text = "Multiplication"
                num1 = rand.Next(customMin, mulDivMax + 1)
                num2 = rand.Next(customMin, mulDivMax + 1)
                correctAnswer = num1 * num2
                lblQuestion.Text = $"{num1} × {num2} = ?"
                currentQuestionText = lblQuestion.Text

            Case 3
                lblOperation.Text = "Division"
                ' Division is built backwards: the divisor starts at 1 so it is never zero, and
                ' the dividend is divisor × quotient so the answer is whole, e.g. divisor 4 and
                ' quotient 3 give 12 ÷ 4 = 3.
                num2 = rand.Next(1, mulDivMax + 1)
                correctAnswer = rand.Next(customMin, mulDivMax + 1)
                num1 = num2 * correctAnswer
                lblQuestion.Text = $"{num1} ÷ {num2} = ?"
                currentQuestionText = lblQuestion.Text

        End Select

        ' This checkbox only relabels the operation; the operation itself still comes from
        ' cmbPracticeMode.
        If chkMixedMode.Checked Then
            lblOperation.Text = "Mixed Mode"
        End If

        txtAnswer.BackColor = Color.White
        txtAnswer.Text = ""
        lblResult.Text = ""
        lblHint.Text = ""
        lblTitle.ForeColor = Color.MediumVioletRed

        attemptCount = 0
        lblSteps.Text = "Step-by-Step Explanation:"

        lblResult.ForeColor = Color.Black
        lblResult.Text = "Type your answer"

        txtAnswer.Focus()

        timeLeft = 60
        questionStartTime = 60
        lblTimer.Text = $"Time Left: {timeLeft}"

        tmrQuestion.Start()
    End Sub

    ''' <summary>
    ''' Grades the typed answer. A non-numeric entry only flags the box and uses no attempt, while a
    ''' numeric one counts toward maxAttempts; the question ends on a right answer or when a wrong
    ''' answer makes attemptCount reach maxAttempts.
    ''' </summary>
    Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        ' A question that has ended (right answer, last miss or time's up) is not checked again.
        If questionCompleted Then Exit Sub

        Dim userAnswer As Integer
        If Integer.TryParse(txtAnswer.Text, userAnswer) Then

            txtAnswer.BackColor = Color.White

            attemptCount += 1
            ' Only the first parsed answer raises the operation's attempt counter, so retries on
            ' one question do not lower its accuracy.
            If attemptCount = 1 Then
                ' First attempt: track attempts per operation
                Select Case operationType
                    Case 0 : addAttempts += 1
                    Case 1 : subAttempts += 1
                    Case 2 : mulAttempts += 1
                    Case 3 : divAttempts += 1
                End Select
            End If

            If userAnswer = correctAnswer Then
                'track correct answers
                Select Case operationType
                    Case 0 : addCorrect += 1
                    Case 1 : subCorrect += 1
                    Case 2 : mulCorrect += 1
                    Case 3 : divCorrect += 1
                End Select

                If Not questionCompleted Then
                    questionCompleted = True
                    UpdateStatistics(True)
                End If
                UpdateProgressReport()

                tmrQuestion.Stop()
                lblResult.Text = "Correct! 😊"
                lblResult.ForeColor = Color.Green
                score += 1
                lblScore.Text = $"Score: {score}"
                ' The streak is raised before AdjustAdaptiveDifficulty reads it, so the third
                ' correct answer in a row is the one that lifts the bonus.
                streak += 1
                lblStreak.Text = $"🔥 {streak} in a row!"

                AdjustAdaptiveDifficulty(True)

                ' The high score is saved at once, whether or not the save-progress box is
                ' checked.
                If score > highScore Then
                    highScore = score
                    My.Settings.HighScore = highScore
                    My.Settings.Save()
                    lblHighScore.Text = $"High Score: {highScore}"
                End If
                ShowStepByStepExplanation()
                AddToHistory("Correct 😊")


                ' Advancing the index here makes the next NewQuestion load the following daily
                ' question, while the current one stays on screen.
                If dailyMode Then dailyIndex += 1

            ElseIf attemptCount < maxAttempts Then
                ' Wrong with attempts left: the question stays open and the timer keeps running.
                lblResult.Text = $"Try again ❌ {vbCrLf}(Attempt {attemptCount} of {maxAttempts})"
                lblResult.ForeColor = Color.Red
            Else
                tmrQuestion.Stop()

                If Not questionCompleted Then
                    questionCompleted = True
                    UpdateStatistics(False)
                End If

                lblResult.Text = $"Out Of attempts! {vbCrLf}❌ The correct answer is {correctAnswer}"
                ShowStepByStepExplanation()
                lblResult.ForeColor = Color.DarkRed
                AddToHistory($"Wrong ❌ (Ans: {correctAnswer})")
                AdjustAdaptiveDifficulty(False)
                If dailyMode Then dailyIndex += 1

                ' The streak resets only when the question is lost, not on each wrong try.
                streak = 0
                lblStreak.Text = "🔥 Streak: 0"

            End If

        Else
            lblResult.Text = "Please enter a number!"
            lblResult.ForeColor = Color.Red
            txtAnswer.BackColor = Color.MistyRose
            txtAnswer.Focus()
        End If
    End Sub
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click

        NewQuestion()

    End Sub
    Private Sub chkCustomRange_CheckedChanged(sender As Object, e As EventArgs) Handles chkCustomRange.CheckedChanged
        nudMin.Enabled = chkCustomRange.Checked
        nudMax.Enabled = chkCustomRange.Checked
    End Sub

    ''' <summary>
    ''' Counts the question down by one per tick and clamps at 0; at 0 the question ends as a miss,
    ''' with the same bookkeeping as running out of attempts.
    ''' </summary>
    Private Sub tmrQuestion_Tick(sender As Object, e As EventArgs) Handles tmrQuestion.Tick
        timeLeft -= 1
        If timeLeft < 0 Then
            timeLeft = 0
        End If
        lblTimer.Text = $"Time Left: {timeLeft}"
        If timeLeft <= 0 Then
            tmrQuestion.Stop()
            ' A question already counted is not counted again.
            If Not questionCompleted Then
                questionCompleted = True
                UpdateStatistics(False)
            End If

            lblResult.Text = $"⏰ Time's up! {vbCrLf}The correct answer is {correctAnswer}"
            lblResult.ForeColor = Color.DarkRed
            AddToHistory($"Time's Up ⏰ (Ans: {correctAnswer})")
            AdjustAdaptiveDifficulty(False)
            If dailyMode Then dailyIndex += 1

            streak = 0
            lblStreak.Text = "🔥 Streak: 0"
            ShowStepByStepExplanation()
        End If
    End Sub
    Private Sub txtAnswer_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAnswer.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SuppressKeyPress keeps Enter out of the text box, and PerformClick sends it through
            ' btnCheck_Click so both routes share the same checks.
            e.SuppressKeyPress = True
            btnCheck.PerformClick()
        End If
    End Sub
    Private Sub btnHint_Click(sender As Object, e As EventArgs) Handles btnHint.Click
        ' Chosen by the current question's operationType, so the hint follows whichever question
        ' is on screen.
        Select Case operationType
            Case 0
                lblHint.Text = "Hint: Try counting forward or using number bonds."
            Case 1
                lblHint.Text = "Hint: Think about counting backward."
            Case 2
                lblHint.Text = "Hint: Think of repeated addition."
            Case 3
                lblHint.Text = "Hint: How many times does the divisor fit?"
        End Select
    End Sub
    ''' <summary>
    ''' Rebuilds the steps from the current num1, num2 and correctAnswer, so it has to run before
    ''' the next question overwrites them.
    ''' </summary>
    Private Sub ShowStepByStepExplanation()
        lblSteps.Visible = True
        Select Case operationType
            Case 0
                lblSteps.Text =
                "Step-by-Step Explanation:" & vbCrLf &
                $"1) Start with {num1}" & vbCrLf &
                $"2) Add {num2}" & vbCrLf &
                $"3) {num1} + {num2} = {correctAnswer}"

            Case 1
                lblSteps.Text =
                "Step-by-Step Explanation:" & vbCrLf &
                $"1) Start with {num1}" & vbCrLf &
                $"2) Subtract {num2}" & vbCrLf &
                $"3) {num1} - {num2} = {correctAnswer}"

            Case 2
                lblSteps.Text =
                "Step-by-Step Explanation:" & vbCrLf &
                $"1) Multiply {num1} by {num2}" & vbCrLf &
                $"2) {num1} × {num2} = {correctAnswer}"

            Case 3
                lblSteps.Text =
                "Step-by-Step Explanation:" & vbCrLf &
                $"1) Divide {num1} by {num2}" & vbCrLf &
                $"2) {num1} ÷ {num2} = {correctAnswer}"
        End Select
    End Sub
    Private Sub UpdateProgressReport()
        ' Zero attempts shows 0% rather than dividing by zero; otherwise, e.g., 2 correct of 3 is
        ' 66.67 and CInt gives 67.
        Dim addPercent As Integer = If(addAttempts = 0, 0, CInt(addCorrect / addAttempts * 100))
        Dim subPercent As Integer = If(subAttempts = 0, 0, CInt(subCorrect / subAttempts * 100))
        Dim mulPercent As Integer = If(mulAttempts = 0, 0, CInt(mulCorrect / mulAttempts * 100))
        Dim divPercent As Integer = If(divAttempts = 0, 0, CInt(divCorrect / divAttempts * 100))

        lblProgress.Visible = True
        lblProgress.Text =
            "📊 Progress Report:" & vbCrLf &
            $"Addition: {addPercent}%" & vbCrLf &
            $"Subtraction: {subPercent}%" & vbCrLf &
            $"Multiplication: {mulPercent}%" & vbCrLf &
            $"Division: {divPercent}%"
    End Sub

    ''' <summary>
    ''' Prefixes the result with the question text captured when it was shown.
    ''' </summary>
    Private Sub AddToHistory(resultText As String)
        Dim historyText As String =
            $"{currentQuestionText} → {resultText}"

        ' Newest first; when an eleventh entry arrives, the one pushed to index 10 is dropped, so
        ' the list never holds more than ten.
        questionHistory.Insert(0, historyText)

        If questionHistory.Count > 10 Then
            questionHistory.RemoveAt(10)
        End If

        lblHistory.Text =
            "📜 Question History:" & vbCrLf &
            String.Join(vbCrLf, questionHistory)
    End Sub
    ''' <summary>
    ''' Called once per finished question. Time spent is the ticks used, e.g. answering with 42 left
    ''' adds 60 - 42 = 18 sec, and the badges are re-checked afterwards.
    ''' </summary>
    Private Sub UpdateStatistics(isCorrect As Boolean)
        totalQuestions += 1
        If isCorrect Then
            totalCorrect += 1
        End If

        Dim spent As Integer = questionStartTime - timeLeft
        totalTimeSpent += spent

        Dim accuracy As Integer =
        If(totalQuestions = 0, 0, CInt(totalCorrect / totalQuestions * 100))

        lblStats.Text =
        "📈 Statistics:" & vbCrLf &
        $"Total Questions: {totalQuestions}" & vbCrLf &
        $"Accuracy: {accuracy}%" & vbCrLf &
        $"Time Spent: {totalTimeSpent} sec"
        CheckAchievements()
    End Sub

    Private Sub btnRestart_Click(sender As Object, e As EventArgs) Handles btnRestart.Click
        RestartQuiz()
    End Sub
    Private Sub txtAnswer_TextChanged(sender As Object, e As EventArgs) Handles txtAnswer.TextChanged
        txtAnswer.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Example: a bonus of 29 on a streak of 6 becomes Math.Min(31, 30) = 30. The label is
    ''' refreshed even when the bonus does not change.
    ''' </summary>
    Private Sub AdjustAdaptiveDifficulty(isCorrect As Boolean)
        If dailyMode Then Exit Sub
        If isCorrect Then
            ' The bonus rises by 2 at streaks 3, 6, 9 …, never above maxAdaptiveBonus, and falls
            ' by 1 on each miss, never below 0. Daily mode leaves it untouched.
            If streak > 0 AndAlso streak Mod 3 = 0 Then
                If adaptiveBonus < maxAdaptiveBonus Then
                    adaptiveBonus = Math.Min(adaptiveBonus + 2, maxAdaptiveBonus)
                    lblHint.Text = "⬆ Difficulty Increased!"
                End If
            End If
        Else
            If adaptiveBonus > 0 Then
                adaptiveBonus -= 1
                lblHint.Text = "⬇ Difficulty Adjusted"
            End If
        End If
        lblAdaptive.Text = $"Adaptive Bonus: +{adaptiveBonus}"
    End Sub
    ''' <summary>
    ''' Reuses the set stored for today's date; otherwise it builds dailyQuestionCount questions
    ''' from a Random seeded by the date and stores them with that date. Because the set is saved,
    ''' reopening the form on the same day replays the same questions from the first.
    ''' </summary>
    Private Sub GenerateDailyChallenge()
        Dim today As String = DateTime.Today.ToShortDateString()

        If My.Settings.DailyDate = today Then
            dailySeed = My.Settings.DailySeed
            DeserializeDailyQuestions(My.Settings.DailyQuestions)
            dailyIndex = 0
            Exit Sub
        End If

        dailyQuestions.Clear()
        dailyIndex = 0
        ' Year × 1000 plus day of year gives each date its own seed, since the day never exceeds
        ' 366; a Random built from the same seed yields the same draws.
        dailySeed = DateTime.Today.Year * 1000 + DateTime.Today.DayOfYear

        Dim r As New Random(dailySeed)

        ' Ranges come only from the difficulty or custom range in effect when the set is first
        ' built, with no adaptive bonus.
        SetDifficulty(True)

        For i As Integer = 1 To dailyQuestionCount

            Dim q As New Question()
            q.OperationType = r.Next(0, 4)

            Select Case q.OperationType
                Case 0
                    q.Num1 = r.Next(customMin, addSubMax + 1)
                    q.Num2 = r.Next(customMin, addSubMax + 1)
                    q.CorrectAnswer = q.Num1 + q.Num2

                Case 1
                    q.Num1 = r.Next(customMin, addSubMax + 1)
                    q.Num2 = r.Next(customMin, addSubMax + 1)
                    ' Same swap as in practice subtraction, using the negative-numbers box as it
                    ' stands when the set is generated.
                    If Not chkNegativeNumbers.Checked AndAlso q.Num2 > q.Num1 Then
                        Dim temp = q.Num1
                        q.Num1 = q.Num2
                        q.Num2 = temp
                    End If
                    q.CorrectAnswer = q.Num1 - q.Num2

                Case 2
                    q.Num1 = r.Next(customMin, mulDivMax + 1)
                    q.Num2 = r.Next(customMin, mulDivMax + 1)
                    q.CorrectAnswer = q.Num1 * q.Num2

                Case 3
                    ' Built as divisor × quotient, as in NewQuestion, so there is no zero divisor
                    ' and no remainder.
                    q.Num2 = r.Next(1, mulDivMax + 1)
                    q.CorrectAnswer = r.Next(customMin, mulDivMax + 1)
                    q.Num1 = q.Num2 * q.CorrectAnswer
            End Select

            dailyQuestions.Add(q)
        Next

        My.Settings.DailySeed = dailySeed
        My.Settings.DailyDate = today
        My.Settings.DailyQuestions = SerializeDailyQuestions()
        ' Each newly built set is stored with DailyCompleted set to False.
        My.Settings.DailyCompleted = False
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Shows the question at dailyIndex. Once the index passes the end, it closes the challenge:
    ''' the timer stops, questionCompleted blocks further checks, daily mode is left and the locked
    ''' controls are re-enabled.
    ''' </summary>
    Private Sub LoadDailyQuestion()

        If dailyIndex >= dailyQuestions.Count Then
            lblResult.Text = "🎉 Daily Challenge" & vbCrLf & "Completed!"
            lblResult.ForeColor = Color.Blue
            tmrQuestion.Stop()
            questionCompleted = True
            dailyMode = False
            lblTitle.Text = "Math Practice"
            ' Replacing the list means a later Daily click reloads the day's set from My.Settings
            ' through GenerateDailyChallenge.
            dailyQuestions = New List(Of Question)()
            dailyIndex = 0
            cmbDifficulty.Enabled = True
            chkCustomRange.Enabled = True
            nudMin.Enabled = True
            nudMax.Enabled = True
            Exit Sub
        End If

        Dim q As Question = dailyQuestions(dailyIndex)

        num1 = q.Num1
        num2 = q.Num2
        operationType = q.OperationType
        correctAnswer = q.CorrectAnswer

        Select Case operationType
            Case 0
                lblOperation.Text = "Addition"
                lblQuestion.Text = $"{num1} + {num2} = ?"
            Case 1
                lblOperation.Text = "Subtraction"
                lblQuestion.Text = $"{num1} - {num2} = ?"
            Case 2
                lblOperation.Text = "Multiplication"
                lblQuestion.Text = $"{num1} × {num2} = ?"
            Case 3
                lblOperation.Text = "Division"
                lblQuestion.Text = $"{num1} ÷ {num2} = ?"
        End Select

        currentQuestionText = lblQuestion.Text

        ResetQuestionUI()
    End Sub

    ''' <summary>
    ''' Shared by LoadProgress and LoadDailyQuestion; unlike NewQuestion, it does not redraw
    ''' operands or clear the step explanation and result colour.
    ''' </summary>
    Private Sub ResetQuestionUI()
        txtAnswer.BackColor = Color.White
        txtAnswer.Text = ""
        lblResult.Text = "Type your answer"
        lblHint.Text = ""
        attemptCount = 0

        timeLeft = 60
        questionStartTime = 60
        lblTimer.Text = $"Time Left: {timeLeft}"
        tmrQuestion.Start()

        txtAnswer.Focus()
    End Sub
    ''' <summary>
    ''' Locks the difficulty and range controls so the bounds cannot change during the challenge.
    ''' GenerateDailyChallenge resets dailyIndex to 0 and fills the list before NewQuestion reads
    ''' it.
    ''' </summary>
    Private Sub btnDaily_Click(sender As Object, e As EventArgs) Handles btnDaily.Click
        cmbDifficulty.Enabled = False
        chkCustomRange.Enabled = False
        nudMin.Enabled = False
        nudMax.Enabled = False

        dailyMode = True
        GenerateDailyChallenge()
        NewQuestion()
        lblTitle.Text = "🌟 Daily Challenge"
    End Sub

    ''' <summary>
    ''' Leaves the challenge midway; dailyIndex is kept, but the next Daily click resets it to 0.
    ''' </summary>
    Private Sub btnDailyExit_Click(sender As Object, e As EventArgs) Handles btnDailyExit.Click
        cmbDifficulty.Enabled = True
        chkCustomRange.Enabled = True
        nudMin.Enabled = True
        nudMax.Enabled = True

        dailyMode = False
        lblTitle.Text = "Math Practice"
        NewQuestion()
    End Sub

    ''' <summary>
    ''' One record per question as "operation,num1,num2,answer", joined by "|", e.g.
    ''' "0,3,4,7|3,12,4,3".
    ''' </summary>
    Private Function SerializeDailyQuestions() As String
        Dim list As New List(Of String)()
        For Each q In dailyQuestions
            list.Add($"{q.OperationType},{q.Num1},{q.Num2},{q.CorrectAnswer}")
        Next
        Return String.Join("|", list)
    End Function

    ''' <summary>
    ''' Reverses SerializeDailyQuestions; empty data leaves the list empty, and records with fewer
    ''' than four fields are skipped.
    ''' </summary>
    Private Sub DeserializeDailyQuestions(data As String)
        dailyQuestions.Clear()
        If String.IsNullOrEmpty(data) Then Exit Sub
        Dim parts = data.Split("|"c)

        For Each p In parts
            Dim v = p.Split(","c)
            If v.Length < 4 Then Continue For

            Dim q As New Question()
            q.OperationType = CInt(v(0))
            q.Num1 = CInt(v(1))
            q.Num2 = CInt(v(2))
            q.CorrectAnswer = CInt(v(3))

            dailyQuestions.Add(q)
        Next
    End Sub

    ''' <summary>
    ''' Each badge is added once, guarded by its flag; Perfect Score needs at least ten finished
    ''' questions with none missed. Streak badges use the streak value at the moment of the call.
    ''' </summary>
    Private Sub CheckAchievements()
        If totalCorrect >= 10 AndAlso Not badge10Correct Then
            badge10Correct = True
            badges.Add("🏅 10 Correct Answers")
        End If
        If streak >= 5 AndAlso Not badgeStreak5 Then
            badgeStreak5 = True
            badges.Add("🔥 Streak Master (5)")
        End If
        If streak >= 10 AndAlso Not badgeStreak10 Then
            badgeStreak10 = True
            badges.Add("🔥 Unstoppable (10)")
        End If
        If totalQuestions >= 10 AndAlso totalCorrect = totalQuestions AndAlso Not badgePerfectScore Then
            badgePerfectScore = True
            badges.Add("🌟 Perfect Score")
        End If
        UpdateBadgesUI()
    End Sub
    Private Sub UpdateBadgesUI()
        If badges.Count = 0 Then
            lblBadges.Text = "🏆 Badges: None yet"
        Else
            lblBadges.Text = "🏆 Badges:" & vbCrLf & String.Join(vbCrLf, badges)
        End If
    End Sub
    ''' <summary>
    ''' Writes the session's score, current question and counters under matching My.Settings names
    ''' and sets HasSavedProgress so Form1_Load restores them.
    ''' </summary>
    Private Sub SaveProgress()
        My.Settings.Score = score
        My.Settings.Streak = streak

        My.Settings.Num1 = num1
        My.Settings.Num2 = num2
        My.Settings.CorrectAnswer = correctAnswer
        My.Settings.OperationType = operationType

        My.Settings.TimeLeft = timeLeft
        My.Settings.AdaptiveBonus = adaptiveBonus

        My.Settings.TotalQuestions = totalQuestions
        My.Settings.TotalCorrect = totalCorrect
        My.Settings.TotalTimeSpent = totalTimeSpent

        My.Settings.AddAttempts = addAttempts
        My.Settings.AddCorrect = addCorrect
        My.Settings.SubAttempts = subAttempts
        My.Settings.SubCorrect = subCorrect
        My.Settings.MulAttempts = mulAttempts
        My.Settings.MulCorrect = mulCorrect
        My.Settings.DivAttempts = divAttempts
        My.Settings.DivCorrect = divCorrect

        My.Settings.QuestionText = lblQuestion.Text
        My.Settings.HasSavedProgress = True

        My.Settings.Save()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) _
    Handles MyBase.FormClosing
        ' Saving only happens when the box is checked; when it is unchecked, any state saved
        ' earlier is left as it was.
        If chkSaveProgress.Checked Then SaveProgress()
    End Sub

    ''' <summary>
    ''' Holds one daily question; CorrectAnswer is kept with the operands so the serialized record
    ''' reloads without being recomputed.
    ''' </summary>
    Private Class Question
        Public Num1 As Integer
        Public Num2 As Integer
        Public OperationType As Integer
        Public CorrectAnswer As Integer
    End Class

End Class
