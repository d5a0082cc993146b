Imports Computer_Question_Bank
Imports Computer_Question_Bank.My

''' <summary>The question bank: the form from the ribbon, and each question type's insert, update and delete.</summary>
<TestFixture>
Public Class QuestionBankTests

    <SetUp>
    Public Sub EmptyLesson()
        ' Each test runs as user 1 with lesson 40 empty in all five question tables, so counts and
        ' single-row reads on lesson 40 see only what the test inserted.
        OpenDatabase()
        Database.CurrentUserID = 1
        For Each table In {"MULTIPLECHOICEQUESTION", "TRUEFALSEQUESTION", "FILLINTHEBLANKSQUESTION", "MATCHINGCOLUMNSQUESTION", "DONOTEXISTINDATABASE"}
            Sql("delete from DB_CREATOR." & table & " where LESSONID = 40")
        Next
    End Sub

    Private Function NewQuestion() As QuestionBankCreationClass
        ' The shared fields; difficulty 2 and exam 3 are what the descriptive read-back later
        ' expects.
        Return New QuestionBankCreationClass With {.propLessonID = 40, .propDifficultyLevel = 2, .propUniversityExamID = 3, .propRemark = "remark", .propQuestionLanguageID = 1, .propRemarkLanguageID = 1}
    End Function

    <Test>
    Public Sub TheRibbonOpensTheFormWhichStopsAtItsHiddenUniversityTable()
        ' Errors is cleared first, so the assertion below only sees errors raised while the form
        ' opened.
        Errors.Clear()
        Click(MyProject.Forms.MDIParentFormNew.AddQuestions)
        Pump()
        Dim form = MyProject.Forms.QuestionBankCreationForm
        Assert.That(form.MdiParent, Iz.SameAs(MyProject.Forms.MDIParentFormNew))
        ' Opening is expected to stop in BindUniversities, with the error recorded in Errors
        ' rather than thrown out of the click.
        Assert.That(Errors.Select(Function(e) e.StackTrace), Has.Some.Contains("BindUniversities"))
        form.Close()
    End Sub

    <Test>
    Public Sub TheDeleteQuestionCommandShowsADeleteButtonThatDeletesTheQuestionShown()
        Dim shown = NewQuestion()
        shown.propDescriptiveQuestion = "To delete" : shown.propDescriptiveAnswer = ""
        shown.InsertDescriptiveTypeQuestion()
        ' This is the only question in lesson 40, so the scalar gives its ID.
        Dim id = CInt(Scalar("select QUESTIONID from DB_CREATOR.DONOTEXISTINDATABASE where LESSONID = 40"))
        Click(MyProject.Forms.MDIParentFormNew.DeleteQuestion)
        Pump()
        Dim form = MyProject.Forms.QuestionBankCreationForm
        ' The DeleteQuestion command shows the Delete button on the question bank form.
        Assert.That(form.DeleteButton.Visible)
        ' What a search or a move sets before it enables the button (the screen's lists stop at hidden names):
        ' the question shown and its type.
        Dim bank = DirectCast(GetType(QuestionBankCreationForm).GetField("_questionBank", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), QuestionBankCreationClass)
        bank.propQuestionID = id
        ' The one type item, from string table entry 73929, is selected; the count below shows
        ' that it leads the delete to DONOTEXISTINDATABASE.
        form.QuestionTypeComboBox.Items.Add(StringTable.ReadString(73929))
        form.QuestionTypeComboBox.SelectedIndex = 0
        ' The button is enabled by hand, as a search or a move would enable it.
        form.DeleteButton.Enabled = True
        Answering(Sub() form.DeleteButton.PerformClick())
        Assert.That(CInt(Scalar("select count(*) from DB_CREATOR.DONOTEXISTINDATABASE where LESSONID = 40")), Iz.EqualTo(0))
        Click(MyProject.Forms.MDIParentFormNew.AddQuestions)
        ' Add Questions acts on the same form instance and hides the Delete button again.
        Assert.That(form.DeleteButton.Visible, Iz.False)
        ' The open screen becomes the verification workspace, which has no Delete button.
        Click(MyProject.Forms.MDIParentFormNew.DeleteQuestion)
        Answering(Sub() Click(MyProject.Forms.MDIParentFormNew.StartVerificationRibbonButton))
        ' After Start Verification the form is still open and the Delete button stays hidden.
        Assert.That(form.Created And Not form.DeleteButton.Visible)
        form.Close()
    End Sub

    <Test>
    Public Sub ChoosingASubjectListsItsLessonsInTheLessonList()
        Sql("delete from Lessons where SubjectID = 77")
        ' Lesson 771 is "Second" and 772 is "First", so the expected order below is not ID order.
        Sql("insert into Lessons values (771, 'Second', 2, 77, 1, ''), (772, 'First', 1, 77, 1, '')")
        Click(MyProject.Forms.MDIParentFormNew.AddQuestions)
        Dim form = MyProject.Forms.QuestionBankCreationForm
        ' The subject list as BindSubjects binds it (its table is hidden), and the user picks subject 77.
        Dim subjects As New DataTable
        subjects.Columns.Add("SubjectID", GetType(Integer))
        subjects.Columns.Add("SubjectName")
        subjects.Rows.Add(77, "Subject")
        form.SubjectNameComboBox.DisplayMember = "SubjectName"
        form.SubjectNameComboBox.ValueMember = "SubjectID"
        ' DataSource is set after the members, so the item's value is its SubjectID, 77.
        form.SubjectNameComboBox.DataSource = subjects
        ' The lessons are listed; the question types that are bound next stop at their hidden table.
        Dim picked = Sub() GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.SubjectNameComboBox, {EventArgs.Empty})
        ' Reflection wraps what the handler throws in a TargetInvocationException, hence
        ' InnerException; the lessons are already listed when binding the types fails.
        Assert.That(picked, Throws.InnerException.With.Property("StackTrace").Contains("BindQuestionTypes"))
        Assert.That(form.LessonComboBox.Items.Cast(Of DataRowView).Select(Function(r) r("LessonName")), Iz.EqualTo({"First", "Second"}))
        form.Close()
    End Sub

    <Test>
    Public Sub TheSearchBoxTakesDigitsOnly()
        Dim form As New QuestionBankCreationForm
        ' ChrW(8) is Backspace; digits and Backspace must pass, while the letter and the slash
        ' must be blocked.
        For Each key In {"7"c, "0"c, "9"c, ChrW(8), "a"c, "/"c}
            Dim press As New KeyPressEventArgs(key)
            GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.SearchIdTextBox, {press})
            ' Handled True means the text box does not take the key; the key itself is the
            ' assertion message.
            Assert.That(press.Handled, Iz.EqualTo(Char.IsLetter(key) OrElse key = "/"c), key)
        Next
        ' The form was never shown, so it is disposed rather than closed.
        form.Dispose()
    End Sub

    <Test>
    Public Sub EachTypesInsertAndUpdateStoreWhatWasEntered()
        Dim mc = NewQuestion()
        mc.propMultipleChoiceQuestion = "What is RAM?" : mc.propAnswerA = "memory" : mc.propAnswerB = "disk" : mc.propAnswerC = "cpu" : mc.propAnswerD = "bus" : mc.propCorrectAnswer = "A"
        ' Each insert returns True when the question is stored.
        Assert.That(mc.InsertMultipleChoiceQuestion(False))
        Dim tf = NewQuestion()
        tf.propTrueFalseQuestion = "RAM is volatile" : tf.propCorrectAnswer = "T"
        Assert.That(tf.InsertTrueFalseQuestion())
        Dim fitb = NewQuestion()
        fitb.propFillInTheBlankQuestion = "A ___ holds data" : fitb.propBlankAnswer = "register" : fitb.propBlankAnswerLanguageID = 1
        Assert.That(fitb.InsertFillInTheBlanksQuestion())
        Dim matching = NewQuestion()
        matching.propMatchingColumnQuestion = "CPU | RAM" : matching.propMatchingAnswer = "1-b, 2-a" : matching.propMatchingAnswerLanguageID = 1
        Assert.That(matching.InsertMatchingColumnsQuestion())
        Dim descriptive = NewQuestion()
        descriptive.propDescriptiveQuestion = "Describe a bus" : descriptive.propDescriptiveAnswer = "wires" : descriptive.propDescriptiveAnswerLanguageID = 1
        Assert.That(descriptive.InsertDescriptiveTypeQuestion())
        ' Descriptive questions land in DONOTEXISTINDATABASE; concat reads text, answer,
        ' difficulty and exam in one value.
        Assert.That(Scalar("select concat(QUESTION, '/', DESCRIPTIVEANSWER, '/', DifficultyLevel, '/', UNIVERSITYEXAMID) from DB_CREATOR.DONOTEXISTINDATABASE where LESSONID = 40"), Iz.EqualTo("Describe a bus/wires/2/3"))
        ' The same text again in lesson 40 is refused with False.
        Assert.That(descriptive.InsertDescriptiveTypeQuestion(), Iz.False, "a duplicate in the lesson")

        tf.propTrueFalseQuestion = "RAM is not volatile" : tf.propCorrectAnswer = "F" : tf.propDifficultyLevel = 5
        ' The object that inserted the question is updated in place, and the row then shows the
        ' new text, answer and difficulty 5.
        Assert.That(tf.UpdateTrueFalseQuestion())
        Assert.That(Scalar("select concat(QUESTION, '/', CORRECTANSWER, '/', DifficultyLevel) from DB_CREATOR.TRUEFALSEQUESTION where LESSONID = 40"), Iz.EqualTo("RAM is not volatile/F/5"))
        fitb.propBlankAnswer = "cache"
        Assert.That(fitb.UpdateFillInTheBlanksQuestion())
        Assert.That(Scalar("select BLANKANSWER from DB_CREATOR.FILLINTHEBLANKSQUESTION where LESSONID = 40"), Iz.EqualTo("cache"))
        matching.propMatchingAnswer = "1-a, 2-b" : matching.propRemark = "swapped"
        ' An update also stores a changed remark, not only the answer.
        Assert.That(matching.UpdateMatchingColumnsQuestion())
        Assert.That(Scalar("select concat(MATCHINGANSWER, '/', REMARK) from DB_CREATOR.MATCHINGCOLUMNSQUESTION where LESSONID = 40"), Iz.EqualTo("1-a, 2-b/swapped"))
        descriptive.propDescriptiveQuestion = "Describe a data bus"
        Assert.That(descriptive.UpdateDescriptiveTypeQuestion())
        Assert.That(Scalar("select QUESTION from DB_CREATOR.DONOTEXISTINDATABASE where LESSONID = 40"), Iz.EqualTo("Describe a data bus"))
        mc.propAnswerB = "register"
        ' Changing a single option through the update stores it.
        Assert.That(mc.UpdateMultipleChoiceQuestion())
        Assert.That(Scalar("select ANSWERB from DB_CREATOR.MULTIPLECHOICEQUESTION where LESSONID = 40"), Iz.EqualTo("register"))
    End Sub

    <Test>
    Public Sub AnUpdateRefusesTheTextOfAnotherQuestionOfTheLesson()
        Dim first = NewQuestion()
        first.propTrueFalseQuestion = "First" : first.propCorrectAnswer = "T"
        first.InsertTrueFalseQuestion()
        Dim second = NewQuestion()
        second.propTrueFalseQuestion = "Second" : second.propCorrectAnswer = "T"
        second.InsertTrueFalseQuestion()
        second.propTrueFalseQuestion = "FIRST"
        ' "FIRST" is refused as a duplicate of "First", so the text check here ignores letter
        ' case.
        Assert.That(second.UpdateTrueFalseQuestion(), Iz.False)
        second.propTrueFalseQuestion = "Second" : second.propCorrectAnswer = "F"
        ' Keeping its own text with a new answer is accepted.
        Assert.That(second.UpdateTrueFalseQuestion(), Iz.True, "its own text is no duplicate")
    End Sub

    <Test>
    Public Sub DeleteRemovesOnlyThatQuestion()
        Dim kept = NewQuestion()
        kept.propDescriptiveQuestion = "Kept" : kept.propDescriptiveAnswer = ""
        kept.InsertDescriptiveTypeQuestion()
        Dim removed = NewQuestion()
        removed.propDescriptiveQuestion = "Removed" : removed.propDescriptiveAnswer = ""
        removed.InsertDescriptiveTypeQuestion()
        Assert.That(removed.DeleteDescriptiveTypeQuestion())
        ' group_concat over what remains in lesson 40 gives only "Kept".
        Assert.That(Scalar("select group_concat(QUESTION) from DB_CREATOR.DONOTEXISTINDATABASE where LESSONID = 40"), Iz.EqualTo("Kept"))
    End Sub

End Class
