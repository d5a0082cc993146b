Imports App

Partial Public Class MDIParentFormNew
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Runs on Shown, after Load and its login dialog are over. The value of Database.ErrorTitle
    ''' picks which warning, if any, appears; then the licence end date is checked, and the whole
    ''' application exits if it has passed.
    ''' </summary>
    Private Sub CheckSoftwareValidity(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown


        If Database.ErrorTitle = StringTable.ReadString(61408) Then

        ElseIf Database.ErrorTitle = StringTable.ReadString(93518) Then
            MsgBox(StringTable.ReadString(93549), MsgBoxStyle.Exclamation, Database.DialogTitle)
        ElseIf Database.ErrorTitle = StringTable.ReadString(93725) Then
            Dim Reply As MsgBoxResult = MsgBox(StringTable.ReadString(93800), MsgBoxStyle.Exclamation, Database.DialogTitle)
        Else

        End If
        'check expiry

        If SoftwareExpiryStatus() = False Then
            Dim Reply As MsgBoxResult = MsgBox("Software License has expired", MsgBoxStyle.Exclamation, Database.DialogTitle)
            ' Application.Exit closes every open form and ends the message loop, so the user can
            ' do nothing after the warning.
            Application.Exit()
        End If

    End Sub
    ''' <summary>
    ''' Returns True while the licence is still running. The end date comes from Database.PromptText
    ''' by position: characters 1-2 are the day, 4-5 the month and 7-10 the year, with those at 3
    ''' and 6 skipped as separators.
    ''' </summary>
    Public Shared Function SoftwareExpiryStatus() As Boolean
        Dim DStartDay = Now.Day.ToString
        Dim DStartMonth = Now.Month.ToString
        Dim DStartYear = Microsoft.VisualBasic.Right(Now.Year.ToString, 4)
        If DStartDay < 10 Then DStartDay = "0" & DStartDay
        If DStartMonth < 10 Then DStartMonth = "0" & DStartMonth

        ' Both dates get 23:59:59, so the comparison below depends on the day alone.
        Dim StartDate = New DateTime(DStartYear, DStartMonth, DStartDay, 23, 59, 59)

        Dim DEndDay = Mid(Database.PromptText, 1, 2)
        Dim DEndMonth = Mid(Database.PromptText, 4, 2)
        Dim DEndYear = Mid(Database.PromptText, 7, 4)
        If DEndDay < 10 Then DEndDay = "0" & DEndDay
        If DEndMonth < 10 Then DEndMonth = "0" & DEndMonth

        Dim EndDate = New DateTime(DEndYear, DEndMonth, DEndDay, 23, 59, 59)
        ' The test is strictly greater, so on the end day itself the dates are equal and the
        ' result is False, which CheckSoftwareValidity treats as expired.
        If EndDate > StartDate Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Hands the web address to Process.Start, which opens it with the system's default handler.
    ''' </summary>
    Private Sub About_Developer_RibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles About_Developer_RibbonButton.Click
        Process.Start("http://www.youtube.com/user/BrineNor/videos")
    End Sub

    ''' <summary>
    ''' Uses the same question bank window as the admin tab, but with deleting hidden. Start
    ''' verification is disabled only when loading the questions for verification succeeds, so after
    ''' a failed load it can be pressed again.
    ''' </summary>
    Private Sub StartVerificationRibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartVerificationRibbonButton.Click
        QuestionBankCreationForm.MdiParent = Me
        QuestionBankCreationForm.DeleteButton.Visible = False
        QuestionBankCreationForm.Show()
        If Not QuestionBankCreationForm.LoadQuestionsForVerification() Then Exit Sub

        StartVerificationRibbonButton.Enabled = False
    End Sub

    Private Sub FirstQuestionRibbonButton_QueVerification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstQuestionRibbonButton_QueVerification.Click
        ' The four verification navigation buttons click the question bank's own buttons, so they
        ' move exactly as those buttons do.
        QuestionBankCreationForm.MoveFirstButton.PerformClick()
    End Sub

    Private Sub PreviousQuestionRibbonButton_QueVerification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviousQuestionRibbonButton_QueVerification.Click
        QuestionBankCreationForm.MovePreviousButton.PerformClick()
    End Sub

    Private Sub NextQuestionRibbonButton_QueVerification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextQuestionRibbonButton_QueVerification.Click
        QuestionBankCreationForm.MoveNextButton.PerformClick()
    End Sub

    Private Sub LastQuestionRibbonButton_QueVerification_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastQuestionRibbonButton_QueVerification.Click
        QuestionBankCreationForm.MoveLastButton.PerformClick()
    End Sub

    Private Sub GoToQuestionRibbonTextBox_QueVerification_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GoToQuestionRibbonTextBox_QueVerification.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter copies the trimmed number into the form's search box and clicks its search
            ' button, the same as searching there by hand.
            QuestionBankCreationForm.SearchIdTextBox.Text = GoToQuestionRibbonTextBox_QueVerification.Text.Trim
            QuestionBankCreationForm.SearchButton.PerformClick()
        End If
    End Sub

    Private Sub GoToQuestionRibbonTextBox_QueVerification_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles GoToQuestionRibbonTextBox_QueVerification.KeyPress
        ' And binds tighter than Or, so a key passes when it is a digit 0 to 9 or Backspace;
        ' anything else, e.g. "a" or "-", is marked handled and never reaches the box.
        If e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar = Chr(Keys.Back) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub QueVerificationSettingRibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QueVerificationSettingRibbonButton.Click
        VerificationSettingsForm.Close()
        VerificationSettingsForm.ShowDialog()
    End Sub

    Private Sub OnlineUploadNewQuestionsRibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlineUploadNewQuestionsRibbonButton.Click
        UploadNewQuestionOnlineForm.MdiParent = Me
        UploadNewQuestionOnlineForm.Show()
    End Sub

    Private Sub OnlineUploadModifiedQuestionsRibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnlineUploadModifiedQuestionsRibbonButton.Click
        UploadModifiedQuestionOnlineForm.MdiParent = Me
        UploadModifiedQuestionOnlineForm.Show()
    End Sub

    Private Sub CheckOnlineforNewQuestions_About_RibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOnlineforNewQuestions_About_RibbonButton.Click
        ' This is the same comparison as ShowTabsForRole's admin check. Any other user gets a
        ' message and the login dialog again, modally, instead of the download form.
        If Database.ErrorTitle = StringTable.ReadString(61408) Then

            DownloadNewQuestionOnlineForm.MdiParent = Me
            DownloadNewQuestionOnlineForm.Show()
        Else

            Dim Reply As MsgBoxResult = MsgBox("Access Denied. Only admin System users are allowed to manage the Financial Year records.", MsgBoxStyle.Information, Database.DialogTitle)
            LoginForm.ShowDialog()
        End If


    End Sub


    Private Sub CheckOnlineforUpdationsInExistingQuestions_About_RibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOnlineforUpdationsInExistingQuestions_About_RibbonButton.Click
        ' Same gate as the new-question download: the admin opens the changed-question download
        ' inside this window, and others see the message and the login dialog.
        If Database.ErrorTitle = StringTable.ReadString(61408) Then

            DownloadModifiedQuestionOnlineForm.MdiParent = Me
            DownloadModifiedQuestionOnlineForm.Show()
        Else

            MsgBox("Access Denied. Only admin System users are allowed to manage the Terms and semesters", MsgBoxStyle.Information, Database.DialogTitle)
            LoginForm.ShowDialog()
        End If
    End Sub


    Private Sub Activate_RibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Activate_RibbonButton.Click
        ' The activation form is gated the same way, with the login dialog shown again for a
        ' non-admin user.
        If Database.ErrorTitle = StringTable.ReadString(61408) Then

            UpdateTermRegistrationForm.MdiParent = Me
            UpdateTermRegistrationForm.Show()
        Else

            Dim Reply As MsgBoxResult = MsgBox("Access Denied. Only admin System users are allowed to change the terms and semester records.", MsgBoxStyle.Information, Database.DialogTitle)
            LoginForm.ShowDialog()
        End If


    End Sub


End Class
