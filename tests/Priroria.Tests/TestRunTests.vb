''' <summary>
''' A test run on data/Similar.ods, English to Swedish, with its options and start checks.
''' </summary>
Public Class TestRunTests

    ' Starts a test with the options already set, skips to its last question, notes the questions
    ' in the result grid and cancels the test.
    Private Function QuestionsOfATest(myForm As Priroria.frmMain) As String()
        myForm.btnStartNewTest.PerformClick()
        Do While myForm.btnNextQuestion.Enabled
            myForm.btnNextQuestion.PerformClick()
        Loop
        ' Every question asked, whether skipped or not, has a row in the result grid by now, so
        ' its Question column lists them in order.
        Dim myQuestions As String() = myForm.dgvTabellen.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Question").Value)).ToArray
        myForm.btnCancelTest.PerformClick()
        Return myQuestions
    End Function

    <Fact>
    Public Sub AnswersAreGradedWithHintsUntilTheTestIsCompleted()
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()
        myForm.tbxNumberOfQuestions.Text = "3"
        Dim myThird As String = ""

        Dim myMessages As List(Of String) = Answering(
            Sub()
                myForm.btnStartNewTest.PerformClick()
                ' myItemA holds the expected answer; typing it in lower case checks that grading
                ' ignores case.
                TypeLine(myForm, myForm.tbxAnswer, PrivateField(myForm, "myItemA").ToLower)
                Assert.Equal("", myForm.tbxAnswer.Text)
                ' Read after the first answer, myItemA has moved on to the second question's
                ' answer.
                Dim mySecond As String = PrivateField(myForm, "myItemA")
                TypeLine(myForm, myForm.tbxAnswer, "wrongword")
                ' A wrong answer shows the first letter of the expected answer as a hint.
                Assert.Equal("Hint: " & Left(mySecond, 1), myForm.lblAnswerHint.Text)
                TypeLine(myForm, myForm.tbxAnswer, mySecond)
                ' The score is 1.50 after two questions and is still 1.50 at the end, so the third
                ' question, answered wrong three times, adds nothing.
                Assert.Equal("Score: 1.50", myForm.lblTestTotalScore.Text)
                myThird = PrivateField(myForm, "myItemA")
                For n As Integer = 1 To 3
                    TypeLine(myForm, myForm.tbxAnswer, "wrongword" & n)
                Next
            End Sub)

        Assert.Equal({"Test ready!"}, myMessages)
        Assert.Equal("Test completed   ", myForm.lblTestProgress.Text)
        ' Question 1, right at once, counts as Correct; question 2, right after one wrong answer,
        ' adds one to WA1; question 3's three wrong answers add one each to WA1, WA2 and WA3,
        ' giving 2, 1 and 1.
        Assert.Equal({"Correct: 1", "WA1: 2", "WA2: 1", "WA3: 1", "Score: 1.50"}, {myForm.lblScoreCorrectA.Text, myForm.lblScoreWA1.Text, myForm.lblScoreWA2.Text, myForm.lblScoreWA3.Text, myForm.lblTestTotalScore.Text})
        Assert.Equal(myThird, myForm.dgvTabellen.Rows(2).Cells("CorrectAnswer").Value)
        ' Question cells are coloured by outcome: green for a right first try, yellow for a later
        ' right answer, coral for three wrong ones.
        Assert.Equal({Color.LightGreen, Color.Yellow, Color.LightCoral}, myForm.dgvTabellen.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Question").Style.BackColor))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub SkipShowsTheAnswerAndCancelEndsTheTest()
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()
        myForm.tbxNumberOfQuestions.Text = "2"
        myForm.btnStartNewTest.PerformClick()
        Dim myFirst As String = PrivateField(myForm, "myItemA")

        myForm.btnNextQuestion.PerformClick()

        ' Skipping fills all three wrong-answer cells of the first row with the skip mark, shows
        ' the stored answer, and moves on to question 2 of 2.
        Assert.Equal({"[ SKIPPED ]", "[ SKIPPED ]", "[ SKIPPED ]", myFirst}, {"WrongAnswer1", "WrongAnswer2", "WrongAnswer3", "CorrectAnswer"}.Select(Function(c) myForm.dgvTabellen.Rows(0).Cells(c).Value))
        Assert.Equal("Question 2 of 2", myForm.lblTestProgress.Text)

        myForm.btnCancelTest.PerformClick()

        ' Cancelling unbinds the grid and enables starting a new test again.
        Assert.Null(myForm.dgvTabellen.DataSource)
        Assert.True(myForm.btnStartNewTest.Enabled)
        Assert.Equal("", myForm.lblTestProgress.Text)
        myForm.Close()
    End Sub

    <Fact>
    Public Sub StartChecksStopTheStart()
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()
        Dim myCases As New Dictionary(Of String, Action) From {
            {"At least one of the option checkboxes has to be selected!", Sub() myForm.cbxChooseWordsRandomly.Checked = False},
            {"Only words starting with what?", Sub() myForm.cbxOnlyWordsStartingWith.Checked = True},
            {"Starting row number is higher than number of rows in the .ods-file.", Sub()
                                                                                        myForm.cbxStartingAtRow.Checked = True
                                                                                        myForm.tbxStartingAtRow.Text = "99"
                                                                                    End Sub},
            {"There are more questions (10) than number of Adjective word types (4)", Sub() myForm.ddlWordTypes.SelectedIndex = 3}}

        ' Index 3 of the word types is Adjective, with 4 lines, fewer than the 10 questions asked.
        For Each myCase As KeyValuePair(Of String, Action) In myCases
            ' Each case first restores options that pass the checks, with random choice on and 10
            ' questions, then changes one thing, so only that case's check can stop the start.
            myForm.cbxChooseWordsRandomly.Checked = True
            myForm.cbxOnlyWordsStartingWith.Checked = False
            myForm.cbxStartingAtRow.Checked = False
            myForm.ddlWordTypes.SelectedIndex = 0
            myForm.tbxNumberOfQuestions.Text = "10"
            myCase.Value.Invoke()

            ' Exactly one message, the case's own, is expected, and the unbound grid shows that no
            ' test began.
            Assert.Equal({myCase.Key}, Answering(Sub() myForm.btnStartNewTest.PerformClick()))
            Assert.Null(myForm.dgvTabellen.DataSource)
        Next
        myForm.Close()
    End Sub

    <Fact>
    Public Sub OptionsGiveOnlyMatchingWords()
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()
        ' With random choice off, questions come in file order: the words starting with "s" are
        ' Sleep and Small, and those from row 10 on are Cat, Book and Water.
        myForm.cbxChooseWordsRandomly.Checked = False
        myForm.cbxOnlyWordsStartingWith.Checked = True
        myForm.tbxOnlyWordsStartingWith.Text = "s"
        myForm.tbxNumberOfQuestions.Text = "2"
        Assert.Equal({"Sleep", "Small"}, QuestionsOfATest(myForm))

        myForm.cbxOnlyWordsStartingWith.Checked = False
        myForm.cbxStartingAtRow.Checked = True
        myForm.tbxStartingAtRow.Text = "10"
        myForm.tbxNumberOfQuestions.Text = "3"
        Assert.Equal({"Cat", "Book", "Water"}, QuestionsOfATest(myForm))

        myForm.cbxStartingAtRow.Checked = False
        myForm.cbxChooseWordsRandomly.Checked = True
        ' Index 2 is Verb; Assert.Subset passes when each of the four asked words is in the given
        ' set of five.
        myForm.ddlWordTypes.SelectedIndex = 2
        myForm.tbxNumberOfQuestions.Text = "4"
        Assert.Subset(New HashSet(Of String) From {"Verb", "Run", "Eat", "Read", "Sleep"}, New HashSet(Of String)(QuestionsOfATest(myForm)))
        myForm.Close()
    End Sub

    <Fact>
    Public Sub RandomlyFromAStartRowAsksWordsOfTheDrawnRows()
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()
        myForm.cbxStartingAtRow.Checked = True
        myForm.tbxStartingAtRow.Text = "3"
        myForm.tbxNumberOfQuestions.Text = "13"
        ' Rnd with a negative argument just before Randomize with a number makes the random
        ' sequence repeat, so every run draws the same rows.
        Rnd(-1)
        Randomize(1)

        Dim myQuestions As String() = QuestionsOfATest(myForm)

        ' Thirteen distinct questions mean that no drawn row was asked twice.
        Assert.Equal(13, myQuestions.Distinct.Count)
        myForm.Close()
    End Sub

    <Fact>
    Public Sub TheResultGridIsAsWideAsTheQuestion()
        Dim myForm As Priroria.frmMain = OpenMainFormWithSimilar()

        myForm.btnStartNewTest.PerformClick()

        ' Only the lower bound matters: the Question column must be at least as wide as the
        ' current question measured in the grid's font.
        Assert.InRange(myForm.dgvTabellen.Columns("Question").Width, TextRenderer.MeasureText(myForm.tbxQuestion.Text, myForm.dgvTabellen.Font).Width, Integer.MaxValue)
        myForm.Close()
    End Sub
End Class
