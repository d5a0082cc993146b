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

    Private Function SetUp(ByVal lessons As Integer(), ByVal count As String) As List(Of String)
        OpenDatabase()
        Assert.That(MyProject.Forms.MDIParentFormNew.Handle, Iz.Not.EqualTo(IntPtr.Zero))
        Dim form As New ExamSettingForm
        Answering(Sub() form.Show())
        For i = 0 To form.DGLessonNamesList.RowCount - 1
            Dim id = form.DGLessonNamesList.Item("LessonID", i).Value
            If id IsNot Nothing AndAlso lessons.Contains(CInt(id)) Then form.DGLessonNamesList.Item("colSelect", i).Value = 1
        Next
        form.txtExamName.Text = "Unit exam"
        form.txtMaximumQuestions.Text = count
        Dim texts = Answering(Sub() form.BtnStartExamNow.PerformClick())
        form.Close()
        Return texts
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
