Imports Computer_Question_Bank
Imports Computer_Question_Bank.My

''' <summary>Exams: set-up draws the questions, the exam records answers and moves, and scoring counts them.</summary>
<TestFixture>
Public Class ExamTests

    <OneTimeSetUp>
    Public Sub Questions()
        Sql("delete from Lessons")
        Sql("insert into Lessons values (1, 'Lesson one', 1, 1, 1, ''), (2, 'Lesson two', 2, 1, 1, ''), (9, 'Big lesson', 3, 1, 1, ''), (3, 'Other subject', 1, 2, 1, '')")
        Sql("delete from DB_CREATOR.MULTIPLECHOICEQUESTION")
        Sql("insert into DB_CREATOR.MULTIPLECHOICEQUESTION (QUESTIONID, LESSONID, UNIVERSITYEXAMID, QUESTION, ANSWERA, ANSWERB, ANSWERC, ANSWERD, CORRECTANSWER, VERIFICATIONSTATUS) " &
            "select seq, if(seq < 200, 1, 2), 1, concat('Question ', seq), 'a', 'b', 'c', 'd', 'A', if(seq = 106, 0, 1) from seq_101_to_106 union all select seq, 2, 1, 'Q', 'a', 'b', 'c', 'd', 'A', 1 from seq_201_to_203 " &
            "union all select seq, 9, 1, 'Q', 'a', 'b', 'c', 'd', 'A', 1 from seq_1000_to_1200")
    End Sub

    ''' <summary>
    ''' Opens the set-up from the Exam tab's Start exam and starts the exam. With lessons, "All Lessons Selected" is
    ''' unticked and those lessons' check boxes clicked first; with none, the ticks are as Load leaves them.
    ''' Returns the messages shown.
    ''' </summary>
    Private Function SetUp(ByVal lessons As Integer(), ByVal count As String) As List(Of String)
        OpenDatabase()
        Return Answering(Sub() Click(MyProject.Forms.MDIParentFormNew.StartExam), onForm:=
            Sub(f)
                Dim form = TryCast(f, ExamSettingForm)
                If form Is Nothing Then Return
                Dim grid = form.DGLessonNamesList
                If lessons IsNot Nothing Then
                    Click(form.chkSelectAllLessons)
                    For i = 0 To grid.RowCount - 1
                        If lessons.Contains(CInt(grid.Item("LessonID", i).Value)) Then ClickCell(grid, "colSelect", i)
                    Next
                End If
                form.txtExamName.Text = "Unit exam"
                form.txtMaximumQuestions.Text = count
                ' The mouse takes the focus to the button, and the grid's edit ends.
                form.BtnStartExamNow.Focus()
                form.BtnStartExamNow.PerformClick()
                If form.Visible Then form.Close()
            End Sub)
    End Function

    Private ReadOnly Property Drawn As DataTable
        Get
            Return Database.DataSet.Tables(gv.multipleChoiceQuestion.tableName)
        End Get
    End Property

    <Test>
    Public Sub SetUpDrawsTheAskedNumberOfDistinctQuestionsFromTheChosenLessons()
        Assert.That(SetUp({1}, "4"), Iz.Empty)
        Dim ids = Drawn.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("QUESTIONID"))).ToList()
        Assert.That(ids.Distinct.Count, Iz.EqualTo(4))
        Assert.That(ids, Iz.All.InRange(101, 105))
        Assert.That(Drawn.Rows.Cast(Of DataRow).Select(Function(r) r(gv.multipleChoiceQuestion.studentAnswer)), Iz.All.EqualTo(gv.msgNotAnswered))
        Assert.That(MyProject.Forms.ExamWizardForm.MdiParent, Iz.SameAs(MyProject.Forms.MDIParentFormNew))
        Assert.That(MyProject.Forms.MDIParentFormNew.PracticeTab.Enabled, Iz.False)
        MyProject.Forms.ExamWizardForm.Close()
    End Sub

    <Test>
    Public Sub SetUpDrawsFromEveryLessonAsLoadTicksThemAndOnlyFromTheOneClicked()
        ' The three lessons of subject 1 hold 5 + 3 + 201 verified questions: the bound is what was loaded.
        Assert.That(SetUp(Nothing, "210"), Iz.EqualTo({"You Enter the Maximum Questions 209, It's Exceeding the Total Questions in the Selected Lessons"}))
        Assert.That(SetUp(Nothing, "2"), Iz.Empty)
        MyProject.Forms.ExamWizardForm.Close()
        Assert.That(SetUp({2}, "3"), Iz.Empty)
        Assert.That(Drawn.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("QUESTIONID"))), Iz.EquivalentTo({201, 202, 203}))
        MyProject.Forms.ExamWizardForm.Close()
    End Sub

    <Test>
    Public Sub ClosingTheExamWindowEndsTheExamForThePracticeTabAndTheClock()
        Assert.That(SetUp({1}, "2"), Iz.Empty)
        Dim exam = MyProject.Forms.ExamWizardForm
        Assert.That(MyProject.Forms.MDIParentFormNew.PracticeTab.Enabled, Iz.False)
        Assert.That(exam.CountdownTimer.Enabled)
        exam.Close()
        Assert.That(MyProject.Forms.MDIParentFormNew.PracticeTab.Enabled)
        Assert.That(exam.CountdownTimer.Enabled, Iz.False)
    End Sub

    <Test>
    Public Sub SetUpRefusesWhatItsCodeChecks()
        Assert.That(SetUp({}, "2"), Iz.EqualTo({"Please select at least one lesson to give the test."}))
        Assert.That(SetUp({1}, "0"), Iz.EqualTo({"Please Enter No of Questions Greater than Zero"}))
        ' Lesson one holds six questions but only five are verified: the bound is what is loaded.
        Assert.That(SetUp({1}, "6"), Iz.EqualTo({"You Enter the Maximum Questions 5, It's Exceeding the Total Questions in the Selected Lessons"}))
        Assert.That(SetUp({9}, "201"), Iz.EqualTo({"Sorry, You cannot create more than 200 Questions for a test"}))
    End Sub

    <Test>
    Public Sub TakingTheExamRecordsChoicesMovesAndScores()
        Assert.That(SetUp({1, 2}, "4"), Iz.Empty)
        Dim main = MyProject.Forms.MDIParentFormNew
        Dim exam = MyProject.Forms.ExamWizardForm
        Answering(Sub() exam.Show())
        exam.OptionA.PerformClick()
        Assert.That(Drawn.Rows(0)(gv.multipleChoiceQuestion.studentAnswer), Iz.EqualTo("A"))
        Click(main.NextQuestion_ExamModule)
        Assert.That(exam.CurrentIndex, Iz.EqualTo(1))
        exam.OptionC.PerformClick()
        Click(main.LastQuestion_ExamModule)
        Assert.That(exam.CurrentIndex, Iz.EqualTo(3))
        exam.GoToQuestion("x")
        Assert.That(exam.CurrentIndex, Iz.EqualTo(3))
        Click(main.FirstQuestion_ExamModule)
        Assert.That(exam.OptionA.Checked)
        Assert.That(exam.Score(), Iz.EqualTo({1, 1, 2}))
        Dim texts As New List(Of String)
        ' Saving the attempt runs hidden SQL and stops there, after the score is shown.
        Assert.That(Sub() texts = Answering(Sub() exam.Submit()), Throws.Exception)
        Assert.That(main.PracticeTab.Enabled, Iz.True)
    End Sub

End Class
