Imports Computer_Question_Bank
Imports Computer_Question_Bank.My

''' <summary>Practice: learning with answers checked, bookmarks, error reports, settings and their reset.</summary>
<TestFixture>
Public Class PracticeTests

    ''' <summary>
    ''' Each read returns the My.Forms default instance, so the tests and the helpers all act on the
    ''' same main window.
    ''' </summary>
    Private ReadOnly Property Main As MDIParentFormNew
        Get
            Return MyProject.Forms.MDIParentFormNew
        End Get
    End Property

    <SetUp>
    Public Sub Questions()
        OpenDatabase()
        ' Reading Handle creates the main window's handle if it has none; the assertion checks
        ' this before any ribbon click.
        Assert.That(Main.Handle, Iz.Not.EqualTo(IntPtr.Zero))
        Sql("delete from Lessons where LessonID = 5")
        ' Lesson 5 belongs to subject 7; its four questions all have correct answer A, and their
        ' VERIFICATIONSTATUS values 1, 1, 2 and 0 make 503 and 504 the only rows with status 2 and
        ' 0 for the show-status test.
        Sql("insert into Lessons values (5, 'Practice lesson', 1, 7, 1, '')")
        Sql("delete from DB_CREATOR.MULTIPLECHOICEQUESTION where LESSONID = 5")
        Sql("insert into DB_CREATOR.MULTIPLECHOICEQUESTION (QUESTIONID, LESSONID, UNIVERSITYEXAMID, QUESTION, ANSWERA, ANSWERB, ANSWERC, ANSWERD, CORRECTANSWER, REMARK, VERIFICATIONSTATUS) values " &
            "(501, 5, 1, 'Q1', 'a', 'b', 'c', 'd', 'A', 'because', 1), (502, 5, 1, 'Q2', 'a', 'b', 'c', 'd', 'A', 'r', 1), (503, 5, 1, 'Q3', 'a', 'b', 'c', 'd', 'A', 'because', 2), (504, 5, 1, 'Q4', 'a', 'b', 'c', 'd', 'A', 'r', 0)")
        ' Settings and attempts of users 21 and 22 are cleared, so each test starts with neither
        ' user having saved settings or visits, with user 21 practising.
        Sql("delete from setting where UserID in (21, 22)")
        Sql("delete from DB_CREATOR.QUESTIONATTEMPT where USERID in (21, 22)")
        Database.CurrentUserID = 21
    End Sub

    <TearDown>
    Public Sub EndPractice()
        ' Ending the practice after every test closes the practice screen, so the next
        ' StartLearning opens a new one.
        Click(Main.EndExamButtonOfPractice)
    End Sub

    ''' <summary>Starts learning from the ribbon, choosing the lessons and settings in the dialog it opens first.</summary>
    Private Function StartLearning(ByVal autoCheck As Boolean, ByVal showStatus As String) As List(Of String)
        ' The dialog opened by the click is handed to the callback from Settings, which fills it
        ' in and saves.
        Return Answering(Sub() Click(Main.StartLearningButton), onForm:=Settings(autoCheck, showStatus))
    End Function

    ''' <summary>Fills in the practice settings dialog: lesson 5, automatic checking and which questions show.</summary>
    Private Function Settings(ByVal autoCheck As Boolean, ByVal showStatus As String) As Action(Of Form)
        Return Sub(f)
                ' DirectCast expects the settings dialog to be the only form reaching the
                ' callback; any other form would throw here.
                Dim dialog = DirectCast(f, PracticeSettingsForm)
                For i = 0 To dialog.LessonsListBox.Items.Count - 1
                    ' Every item is set rather than only lesson 5 ticked, so lessons saved by an
                    ' earlier test are unticked.
                    dialog.LessonsListBox.SetItemChecked(i, DirectCast(dialog.LessonsListBox.Items(i), cValue).ShortName = "5")
                Next
                dialog.AutoCheckCheckBox.Checked = autoCheck
                ' SelectedItem takes the text as given, so it has to match one of the combo box's
                ' items exactly.
                dialog.ShowStatusComboBox.SelectedItem = showStatus
                dialog.SaveButton.PerformClick()
            End Sub
    End Function

    Private ReadOnly Property Practice As PracticeForm
        Get
            Return MyProject.Forms.PracticeForm
        End Get
    End Property

    Private Function Attempt(ByVal questionID As Integer) As Object
        ' Returns the user's stored ANSWER for the question; an empty string marks a visit that
        ' was never checked.
        Return Scalar("select ANSWER from DB_CREATOR.QUESTIONATTEMPT where USERID = " & Database.CurrentUserID & " and QUESTIONID = " & questionID)
    End Function

    <Test>
    Public Sub StartLearningLoadsTheChosenLessonsAndRecordsVisits()
        ' Even a successful start with lesson 5 chosen shows this one prompt, and the saved lesson
        ' list is then "5".
        Assert.That(StartLearning(False, "show all status"), Iz.EqualTo({"Choose the lessons to practise"}))
        Assert.That(Scalar("select LearningLessionsIDList from setting where UserID = 21"), Iz.EqualTo("5"))
        Assert.That(Practice.Created)
        ' "show all status" loads all four questions of lesson 5, whatever their verification
        ' status.
        Assert.That(Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Rows.Count, Iz.EqualTo(4))
        Assert.That(Attempt(Practice.CurrentQuestionID), Iz.EqualTo(""))
        Click(Main.NextQuestion)
        Assert.That(Practice.CurrentIndex, Iz.EqualTo(1))
        Click(Main.LastQuestion)
        Assert.That(Practice.CurrentIndex, Iz.EqualTo(3))
        Practice.GoToQuestion("2")
        Assert.That(Practice.CurrentIndex, Iz.EqualTo(1))
        ' Indexes 0, 1 and 3 were visited and GoToQuestion("2") goes to index 1, already visited,
        ' so there are three visit rows, not four.
        Assert.That(CInt(Scalar("select count(*) from DB_CREATOR.QUESTIONATTEMPT where USERID = 21 and ANSWER = ''")), Iz.EqualTo(3))
    End Sub

    <Test>
    Public Sub CheckingRecordsRightWrongAndNotAnsweredOnceAndAVisitKeepsThem()
        StartLearning(False, "show all status")
        Dim first = Practice.CurrentQuestionID
        Practice.OptionA.PerformClick()
        ' The first question's correct answer is A, so choosing A gives "Right", two line feeds
        ' and that question's remark.
        Assert.That(Answering(Sub() Click(Main.CheckMyCorrectAnswer)), Iz.EqualTo({"Right" & vbLf & vbLf & "because"}))
        Click(Main.NextQuestion)
        ' On the second question B is chosen against the correct A, and the third is checked with
        ' nothing chosen, giving one Wrong and one not answered.
        Practice.OptionB.PerformClick()
        Answering(Sub() Click(Main.CheckMyCorrectAnswer))
        Click(Main.NextQuestion)
        Answering(Sub() Click(Main.CheckMyCorrectAnswer))
        Click(Main.FirstQuestion)
        ' Going back to the first question keeps its "Right" and adds no second row for it.
        Assert.That(Attempt(first), Iz.EqualTo("Right"))
        Assert.That(CInt(Scalar("select count(*) from DB_CREATOR.QUESTIONATTEMPT where USERID = 21 and QUESTIONID = " & first)), Iz.EqualTo(1))
        Dim counts As New QuestionBankCreationClass
        Assert.That({counts.TotalQuestionsForCurrentUser, counts.VisitedQuestionsForCurrentUser, counts.RightAnsweredQuestionsForCurrentUser, counts.WrongAnsweredQuestionsForCurrentUser, counts.NotAnsweredQuestionsForCurrentUser}, Iz.EqualTo({3, 2, 1, 1, 1}))
    End Sub

    <Test>
    Public Sub AutomaticCheckingChecksOnChoosing()
        StartLearning(True, "show all status")
        ' With automatic checking, choosing C shows the verdict at once without the check button,
        ' and "Wrong" is stored.
        Assert.That(Answering(Sub() Practice.OptionC.PerformClick()), Iz.EqualTo({"Wrong" & vbLf & vbLf & "because"}))
        Assert.That(Attempt(Practice.CurrentQuestionID), Iz.EqualTo("Wrong"))
    End Sub

    <Test>
    Public Sub TheShowStatusSettingPicksTheQuestionsAndIsPerUser()
        StartLearning(False, "Only Partially Verified Questions")
        ' Only 503 has VERIFICATIONSTATUS 2, so this setting loads that one question.
        Assert.That(Practice.CurrentQuestionID, Iz.EqualTo(503))
        Assert.That(Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Rows.Count, Iz.EqualTo(1))
        ' Changing the setting from the ribbon reloads the practice, so 504, the only status 0
        ' question, is shown next.
        Answering(Sub() Click(Main.SettingButtonOfLearningModule), onForm:=Settings(False, "Only Not Verified Questions"))
        Assert.That(Practice.CurrentQuestionID, Iz.EqualTo(504))
        Database.CurrentUserID = 22
        ' User 22 has no saved row, so LoadSettings gives the default status.
        Assert.That(PracticeForm.LoadSettings()("ShowStatus"), Iz.EqualTo("show all status"))
    End Sub

    <Test>
    Public Sub BookmarksArePerUserAndCanBeOpenedRenamedAndDeleted()
        StartLearning(False, "show all status")
        Click(Main.LastQuestion)
        ' The last question is the one bookmarked, so opening the bookmark later has to move back
        ' to it.
        Dim marked = Practice.CurrentQuestionID
        Dim bookmarks As New BookmarksForm
        Answering(Sub() bookmarks.Show())
        bookmarks.NameTextBox.Text = "hard one"
        bookmarks.NoteTextBox.Text = "look again"
        bookmarks.AddButton.PerformClick()
        Assert.That(bookmarks.BookmarksGrid.Rows.Count, Iz.EqualTo(1))
        ' The bookmark's date is stored with it, when it is added and when it is renamed.
        Assert.That(Scalar("select BookmarkedDate from Bookmark_Table where UserID = 21"), Does.StartWith(Today.ToString("yyyy-MM-dd")))
        ' Moving to the first question means the Open step at the end must really change the
        ' question shown.
        Click(Main.FirstQuestion)
        ' OnCellClick is protected, so reflection raises it to select row 0 as a click would;
        ' rename, open and delete each act on the selected row.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bookmarks.BookmarksGrid, {New DataGridViewCellEventArgs(0, 0)})
        bookmarks.NameTextBox.Text = "renamed"
        bookmarks.RenameButton.PerformClick()
        Assert.That(Scalar("select BookmarkName from Bookmark_Table where UserID = 21"), Iz.EqualTo("renamed"))
        Assert.That(Scalar("select BookmarkedDate from Bookmark_Table where UserID = 21"), Does.StartWith(Today.ToString("yyyy-MM-dd")))
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bookmarks.BookmarksGrid, {New DataGridViewCellEventArgs(0, 0)})
        bookmarks.OpenButton.PerformClick()
        Assert.That(Practice.CurrentQuestionID, Iz.EqualTo(marked))
        Database.CurrentUserID = 22
        Dim other As New BookmarksForm
        Answering(Sub() other.Show())
        ' User 22 sees none of user 21's bookmarks.
        Assert.That(other.BookmarksGrid.Rows.Count, Iz.EqualTo(0))
        other.Close()
        Database.CurrentUserID = 21
        ' A new form for user 21 lists the bookmark again so it can be selected and deleted.
        bookmarks = New BookmarksForm
        Answering(Sub() bookmarks.Show())
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(bookmarks.BookmarksGrid, {New DataGridViewCellEventArgs(0, 0)})
        bookmarks.DeleteButton.PerformClick()
        Assert.That(CInt(Scalar("select count(*) from Bookmark_Table where UserID = 21")), Iz.EqualTo(0))
        bookmarks.Close()
    End Sub

    <Test>
    Public Sub ReportingAnErrorMakesTheTableAndListsTheUsersReports()
        ' The table is dropped so that reporting has to create it.
        Sql("drop table if exists ErrorsReported")
        StartLearning(False, "show all status")
        Answering(Sub() Click(Main.ReportErrorButtonOfLearningModule), onForm:=
            Sub(f)
                Dim report = DirectCast(f, ErrorReportForm)
                report.MessageTextBox.Text = "Option B is also right"
                report.ReportButton.PerformClick()
                Assert.That(report.ReportsGrid.Rows.Count, Iz.EqualTo(1))
                report.Close()
            End Sub)
        ' The stored location names the practice module and question 503.
        Assert.That(Scalar("select sLocation from ErrorsReported where iUserID = 21"), Iz.EqualTo("Practice QUESTIONID=503"))
        Database.CurrentUserID = 22
        ' Call is needed in Visual Basic to run a method on a New expression as a statement.
        Call New ErrorsReportedClass().selectErrorsReportedFromErrorsReportedTableForCurrentUser()
        ' Listing for user 22 finds none of user 21's reports.
        Assert.That(Database.DataSet.Tables("ErrorsReported").Rows.Count, Iz.EqualTo(0))
    End Sub

    <Test>
    Public Sub EndPracticeClosesTheScreenAndResetPutsTheDefaultsBack()
        StartLearning(True, "Only Full Verified Questions")
        Click(Main.EndExamButtonOfPractice)
        ' Ending the practice closes the screen, so Created is False.
        Assert.That(Practice.Created, Iz.False)
        Assert.That(Answering(Sub() Click(Main.ResetFactorySettingRibbonButton)), Iz.EqualTo({"The settings are back to their defaults"}))
        ' The reset leaves user 21 with at most one setting row.
        Assert.That(CInt(Scalar("select count(*) from setting where UserID = 21")), Iz.LessThanOrEqualTo(1))
        ' Both modules start again; the practice save then updates the user's one row.
        Assert.That(VerificationSettingsForm.LoadSettings()("ShowQuestions"), Iz.EqualTo(0))
        Answering(Sub() Click(Main.SettingButtonOfLearningModule), onForm:=Settings(True, "Only Not Verified Questions"))
        ' The one row now holds auto-check 1, the new status and the lesson list "5", read
        ' together as count, auto-check, status and lessons.
        Assert.That(Scalar("select concat(count(*), '/', max(AutoCheckCorrectAnswer), '/', max(ShowStatus), '/', max(LearningLessionsIDList)) from setting where UserID = 21"), Iz.EqualTo("1/1/Only Not Verified Questions/5"))
        Dim settingsRow As New SettingClassForPracticeModule With {.propAutoCheckCorrectAnswer = 0, .propShowStatusSetting = "show all status", .propLearningLessionsIDList = "5"}
        ' An update through the settings class on the existing row reports success.
        Assert.That(settingsRow.UpdateSetting())
    End Sub

    <Test>
    Public Sub SavingTheSettingsWithNoLessonIsRefusedAndNoPracticeOpens()
        Dim texts = Answering(Sub() Click(Main.StartLearningButton), onForm:=
            Sub(f)
                Dim dialog = DirectCast(f, PracticeSettingsForm)
                For i = 0 To dialog.LessonsListBox.Items.Count - 1
                    ' Every lesson is unticked before saving, so the save has no lesson to store.
                    dialog.LessonsListBox.SetItemChecked(i, False)
                Next
                dialog.SaveButton.PerformClick()
                ' Two prompts are expected in all, and closing the dialog afterwards starts no
                ' practice.
                dialog.CloseButton.PerformClick()
            End Sub)
        Assert.That(texts, Iz.EqualTo({"Choose the lessons to practise", "Choose the lessons to practise"}))
        Assert.That(Practice.Created, Iz.False)
        ' No lesson list is stored for user 21.
        Assert.That(Scalar("select LearningLessionsIDList from setting where UserID = 21"), Iz.EqualTo(DBNull.Value))
    End Sub

End Class
