Imports App

''' <summary>
''' What the main window does on start and for each ribbon item.
''' </summary>
Partial Public Class MDIParentFormNew

    ''' <summary>
    ''' Opens the database connection first, then shows the login dialog modally, so Load does not
    ''' return until that dialog closes.
    ''' </summary>
    Private Sub MDIParentFormNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Database.OpenConnection()
        LoginForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The admin sees every tab; other users do not see the admin dashboard, masters and verification tabs.
    ''' </summary>
    Friend Sub ShowTabsForRole()
        ' All three tabs follow the one flag, so calling this again after Database.ErrorTitle
        ' changes shows or hides them together; the About, Exam and Practice tabs are not touched
        ' here. The same comparison with table string 61408 also gates the online download and
        ' activation buttons.
        Dim admin As Boolean = Database.ErrorTitle = StringTable.ReadString(61408)
        AdminDashboardRibbonTab.Visible = admin
        MastersRibbonTab.Visible = admin
        AdminQuestionVerificationRibbonTab.Visible = admin
    End Sub

    Private Sub RegisterNewUserRibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterNewUserRibbonButton.Click
        RegisterNewUserForm.ShowDialog()
    End Sub

    Private Sub PerformanceButtonOfLearningModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PerformanceButtonOfLearningModule.Click
        ' Setting MdiParent before Show makes the form open inside this window; Activate brings it
        ' to the front when it is already open behind other child forms.
        LearningPerformanceForm.MdiParent = Me
        LearningPerformanceForm.Show()
        LearningPerformanceForm.Activate()
    End Sub

    Private Sub StartExam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartExam.Click
        ' Shown modally, so the ribbon is blocked until the exam settings dialog closes.
        ExamSettingForm.ShowDialog()
    End Sub

    ' An exam is open while the practice tab is disabled: its set-up disables it and its submit enables it again.
    Private Sub FirstQuestion_ExamModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstQuestion_ExamModule.Click
        ' While the practice tab is enabled, the four exam navigation buttons and the question box
        ' do nothing.
        If Not PracticeTab.Enabled Then ExamWizardForm.MoveFirst()
    End Sub

    Private Sub PreviousQuestion_ExamModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousQuestion_ExamModule.Click
        If Not PracticeTab.Enabled Then ExamWizardForm.MovePrevious()
    End Sub

    Private Sub NextQuestion_ExamModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextQuestion_ExamModule.Click
        If Not PracticeTab.Enabled Then ExamWizardForm.MoveNext()
    End Sub

    Private Sub LastQuestion_ExamModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastQuestion_ExamModule.Click
        If Not PracticeTab.Enabled Then ExamWizardForm.MoveLast()
    End Sub

    Private Sub QuestionNo_ExamModule_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles QuestionNo_ExamModule.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Only Enter triggers the jump, and the same exam-open test applies; the trimmed text
            ' goes to GoToQuestion as a string, e.g. " 12 " becomes "12".
            If Not PracticeTab.Enabled Then ExamWizardForm.GoToQuestion(QuestionNo_ExamModule.Text.Trim)
        End If
    End Sub

    Private Sub ReViewExamResultButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReViewExamResultButton.Click
        ExamResultsForm.MdiParent = Me
        ExamResultsForm.Show()
    End Sub

    Private Sub ExamNamesRibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExamNamesRibbonButton.Click
        ExamNameMasterForm.MdiParent = Me
        ExamNameMasterForm.Show()
    End Sub

    Private Sub QuestionCountRibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuestionCountRibbonButton.Click
        QuestionCountForm.MdiParent = Me
        QuestionCountForm.Show()
    End Sub

    Private Sub Master_EmailSMTPSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Master_EmailSMTPSetting.Click
        EmailSMTPSettingForm.ShowDialog()
    End Sub

    Private Sub StartLearningButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartLearningButton.Click
        ' An empty or blank lesson list, after Trim, means no lessons are chosen yet, so the user
        ' is told. Cancelling the settings dialog leaves practice unopened; on OK the code goes on
        ' without reading the list again.
        If PracticeForm.LoadSettings()("LearningLessionsIDList").ToString.Trim.Length = 0 Then
            MsgBox("Choose the lessons to practise", MsgBoxStyle.Information, Database.DialogTitle)
            If PracticeSettingsForm.ShowDialog() <> DialogResult.OK Then Exit Sub
        End If
        ' Closing first makes every start fresh: a form closed after a modeless Show is disposed,
        ' so the default instance used next is a new one, not the practice already running.
        PracticeForm.Close()
        PracticeForm.MdiParent = Me
        PracticeForm.Show()
    End Sub

    Private Sub CheckMyCorrectAnswer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckMyCorrectAnswer.Click
        ' Created is true only while the practice window exists, so these answer and navigation
        ' buttons do nothing before Start learning has shown it or after it is closed.
        If PracticeForm.Created Then PracticeForm.CheckAnswer()
    End Sub

    Private Sub FirstQuestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstQuestion.Click
        If PracticeForm.Created Then PracticeForm.MoveFirst()
    End Sub

    Private Sub PreviousQuestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousQuestion.Click
        If PracticeForm.Created Then PracticeForm.MovePrevious()
    End Sub

    Private Sub NextQuestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextQuestion.Click
        If PracticeForm.Created Then PracticeForm.MoveNext()
    End Sub

    Private Sub LastQuestion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastQuestion.Click
        If PracticeForm.Created Then PracticeForm.MoveLast()
    End Sub

    Private Sub QuestionNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles QuestionNo.KeyDown
        ' Enter alone jumps, and only while practice is open; the trimmed text goes to
        ' GoToQuestion.
        If e.KeyCode = Keys.Enter AndAlso PracticeForm.Created Then PracticeForm.GoToQuestion(QuestionNo.Text.Trim)
    End Sub

    Private Sub BookMarkOfLearningModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BookMarkOfLearningModule.Click
        BookmarksForm.ShowDialog()
    End Sub

    Private Sub ReportErrorButtonOfLearningModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportErrorButtonOfLearningModule.Click
        ' A report needs a current question, so nothing happens without an open practice window.
        If Not PracticeForm.Created Then Exit Sub
        ' The report is tagged with the question, e.g. ID 42 gives "Practice QUESTIONID=42"; Using
        ' disposes the dialog once it closes.
        Using report As New ErrorReportForm(_errorsReporter, "Practice QUESTIONID=" & PracticeForm.CurrentQuestionID)
            report.ShowDialog()
        End Using
    End Sub

    Private Sub SettingButtonOfLearningModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingButtonOfLearningModule.Click
        ' New settings reach a running practice by calling Start learning again, which closes and
        ' reopens it; with no practice open, or on Cancel, only the dialog is shown.
        If PracticeSettingsForm.ShowDialog() = DialogResult.OK AndAlso PracticeForm.Created Then StartLearningButton_Click(sender, e)
    End Sub

    Private Sub EndExamButtonOfPractice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndExamButtonOfPractice.Click
        ' After this close, the practice buttons above do nothing because Created is false.
        PracticeForm.Close()
    End Sub

    Private Sub ResetFactorySettingRibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetFactorySettingRibbonButton.Click
        ' As for a new user: each module writes its own default when it finds no row.
        Call New SettingClassForPracticeModule().DeleteSettingsForCurrentUser()
        ' The message appears once the delete call returns without an exception.
        MsgBox("The settings are back to their defaults", MsgBoxStyle.Information, Database.DialogTitle)
    End Sub

    ''' <summary>
    ''' One handler serves four buttons, and all of them open the same question bank window. Only
    ''' the Delete question button, compared by reference, shows the delete button, so opening via
    ''' Edit after Delete hides it again on the open form.
    ''' </summary>
    Private Sub ShowQuestionBank(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddQuestions.Click, EditQuestions.Click, DeleteQuestion.Click, RibbonButtonSearchQuestion.Click
        QuestionBankCreationForm.MdiParent = Me
        QuestionBankCreationForm.DeleteButton.Visible = sender Is DeleteQuestion
        QuestionBankCreationForm.Show()
        QuestionBankCreationForm.Activate()
    End Sub

End Class
