Imports Computer_Question_Bank
Imports Computer_Question_Bank.My

''' <summary>Question verification: settings, the workspace, statuses and the go-to box.</summary>
<TestFixture>
Public Class VerificationTests

    ''' <summary>
    ''' Reads the default instance each time, so it follows the current main window even after a
    ''' test replaces it.
    ''' </summary>
    Private ReadOnly Property Main As MDIParentFormNew
        Get
            Return MyProject.Forms.MDIParentFormNew
        End Get
    End Property

    ''' <summary>
    ''' Runs before each test. User 31 starts without settings, lesson 60 is recreated, and it gets
    ''' questions 601 to 603 with verification statuses 0, 1 and 2.
    ''' </summary>
    <SetUp>
    Public Sub Questions()
        OpenDatabase()
        Database.CurrentUserID = 31
        Sql("delete from setting where UserID = 31")
        Sql("delete from Lessons where LessonID = 60")
        Sql("insert into Lessons values (60, 'Verification lesson', 1, 8, 1, '')")
        Sql("delete from DB_CREATOR.MULTIPLECHOICEQUESTION where LESSONID = 60")
        Sql("insert into DB_CREATOR.MULTIPLECHOICEQUESTION (QUESTIONID, LESSONID, QUESTION, CORRECTANSWER, DifficultyLevel, VERIFICATIONSTATUS) values " &
            "(601, 60, 'Q1', 'A', 2, 0), (602, 60, 'Q2', 'A', 2, 1), (603, 60, 'Q3', 'A', 2, 2)")
    End Sub

    ''' <summary>Saves the verification settings through their dialog, opened from the ribbon.</summary>
    Private Sub ChooseInSettings(ByVal showQuestions As Integer)
        ' Checks only the lesson whose ShortName is "60" and unchecks all others, so choices saved
        ' by earlier tests do not carry over.
        Answering(Sub() Click(Main.QueVerificationSettingRibbonButton), onForm:=
            Sub(f)
                Dim dialog = DirectCast(f, VerificationSettingsForm)
                dialog.ShowQuestionsComboBox.SelectedIndex = showQuestions
                For i = 0 To dialog.LessonsListBox.Items.Count - 1
                    dialog.LessonsListBox.SetItemChecked(i, DirectCast(dialog.LessonsListBox.Items(i), cValue).ShortName = "60")
                Next
                dialog.SaveButton.PerformClick()
            End Sub)
    End Sub

    ''' <summary>
    ''' Sorted question ids in the shared DataSet's table, reflecting whichever load ran last.
    ''' </summary>
    Private Function Loaded() As Integer()
        Return Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Rows.Cast(Of DataRow).Select(Function(r) CInt(r("QUESTIONID"))).OrderBy(Function(i) i).ToArray()
    End Function

    <Test>
    Public Sub StartVerificationLoadsWhatTheSettingAsksFor()
        ChooseInSettings(0)
        ' Saving with index 0 stores ShowQuestions 0 and the lesson list "60".
        Assert.That(Scalar("select LearningLessionsIDList from setting where UserID = 31 and ShowQuestions = 0"), Iz.EqualTo("60"))
        ' The workspace then shows the first question only once its lists are chosen, which its hidden
        ' university table stops: it asks for them.
        Assert.That(Answering(Sub() Click(Main.StartVerificationRibbonButton)), Has.Member(StringTable.ReadString(108083)))
        Assert.That(MyProject.Forms.QuestionBankCreationForm.MdiParent, Iz.SameAs(Main))
        ' The button stays disabled while the workspace is open.
        Assert.That(Main.StartVerificationRibbonButton.Enabled, Iz.False)
        ' Index 0 loads only question 601, which has status 0.
        Assert.That(Loaded(), Iz.EqualTo({601}))
        ' The combo index picks the status to load. Setting 1 gives 602 and setting 2 gives 603.
        For Each setting In {1, 2}
            ChooseInSettings(setting)
            Answering(Sub() MyProject.Forms.QuestionBankCreationForm.LoadQuestionsForVerification())
            Assert.That(Loaded(), Iz.EqualTo({600 + setting + 1}))
        Next
        MyProject.Forms.QuestionBankCreationForm.Close()
    End Sub

    <Test>
    Public Sub StartVerificationCanBeUsedAgainAfterTheWorkspaceIsClosed()
        ' Without saved settings, the click gives this one message and the button stays enabled.
        Assert.That(Answering(Sub() Click(Main.StartVerificationRibbonButton)), Iz.EqualTo({"Choose the lessons to verify in the verification settings"}))
        Assert.That(Main.StartVerificationRibbonButton.Enabled)
        ChooseInSettings(0)
        Answering(Sub() Click(Main.StartVerificationRibbonButton))
        Assert.That(Main.StartVerificationRibbonButton.Enabled, Iz.False)
        MyProject.Forms.QuestionBankCreationForm.Close()
        ' Closing the workspace enables the button again.
        Assert.That(Main.StartVerificationRibbonButton.Enabled)
        ChooseInSettings(1)
        Answering(Sub() Click(Main.StartVerificationRibbonButton))
        Assert.That(Loaded(), Iz.EqualTo({602}))
        MyProject.Forms.QuestionBankCreationForm.Close()
    End Sub

    <Test>
    Public Sub AStatusChangeIsStoredAndMovesTheQuestionToThatList()
        Dim question As New QuestionBankCreationClass With {.propQuestionID = 601, .propVerificationStatus = 1, .propVerificationStatusDescription = "checked by hand", .propDifficultyLevel = 2, .propLessionsIDList = "60"}
        Assert.That(question.UpdateVerificationStatusMultipleChoiceQuestion())
        ' The update stores the status, the description, the current user 31 and the difficulty,
        ' joined here as 1/checked by hand/31/2.
        Assert.That(Scalar("select concat(VERIFICATIONSTATUS, '/', VerificationStatusDescritpion, '/', UserID, '/', DifficultyLevel) from DB_CREATOR.MULTIPLECHOICEQUESTION where QUESTIONID = 601"), Iz.EqualTo("1/checked by hand/31/2"))
        question.selectNotVerifiedMultipleChoiceQuestionsForSpecifiedLessionsIDList()
        ' After the change, lesson 60 has no unverified question. Question 603, with status 2, is
        ' in neither list.
        Assert.That(Loaded(), Iz.Empty)
        question.selectVerifiedMultipleChoiceQuestionsForSpecifiedLessionsIDList()
        Assert.That(Loaded(), Iz.EqualTo({601, 602}))
    End Sub

    <Test>
    Public Sub TheGoToBoxTakesDigitsOnlyAndHandsTheNumberToTheWorkspace()
        Dim box = Main.GoToQuestionRibbonTextBox_QueVerification
        Dim onKeyPress = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Digits and backspace, ChrW(8), pass through. The letter and the minus sign are marked
        ' handled, so they are blocked.
        For Each key In {"4"c, ChrW(8), "x"c, "-"c}
            Dim press As New KeyPressEventArgs(key)
            onKeyPress.Invoke(box, {press})
            Assert.That(press.Handled, Iz.EqualTo(key = "x"c OrElse key = "-"c), key)
        Next
        box.Text = "4"
        ' Enter hands the box's text to the workspace's search box.
        Answering(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)}))
        Assert.That(MyProject.Forms.QuestionBankCreationForm.SearchIdTextBox.Text, Iz.EqualTo("4"))
        MyProject.Forms.QuestionBankCreationForm.Close()
    End Sub

End Class
