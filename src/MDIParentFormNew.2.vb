Imports App

Partial Public Class MDIParentFormNew
    Inherits C1.Win.C1Ribbon.C1RibbonForm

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
            Application.Exit()
        End If

    End Sub
    Public Shared Function SoftwareExpiryStatus() As Boolean
        Dim DStartDay = Now.Day.ToString
        Dim DStartMonth = Now.Month.ToString
        Dim DStartYear = Microsoft.VisualBasic.Right(Now.Year.ToString, 4)
        If DStartDay < 10 Then DStartDay = "0" & DStartDay
        If DStartMonth < 10 Then DStartMonth = "0" & DStartMonth

        Dim StartDate = New DateTime(DStartYear, DStartMonth, DStartDay, 23, 59, 59)

        Dim DEndDay = Mid(Database.PromptText, 1, 2)
        Dim DEndMonth = Mid(Database.PromptText, 4, 2)
        Dim DEndYear = Mid(Database.PromptText, 7, 4)
        If DEndDay < 10 Then DEndDay = "0" & DEndDay
        If DEndMonth < 10 Then DEndMonth = "0" & DEndMonth

        Dim EndDate = New DateTime(DEndYear, DEndMonth, DEndDay, 23, 59, 59)
        If EndDate > StartDate Then Return True Else Return False
    End Function

    Private Sub OpenHelpDocument(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cc7e4ccc1a247b777696ea35375363a14.Click
        Dim query = "http://www.youtube.com/user/BrineNor/videos"
        Dim webAddress As String = query
        Process.Start(webAddress)
    End Sub

    Private Sub ShowHomeForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEight.Click
        StudentsAdmitCardForm.MdiParent = Me
        StudentsAdmitCardForm.Show()

        ButtonEight.Enabled = False
    End Sub

    Private Sub RunDefaultMenuAction(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c158a052cf093130f185ce434eccb4693.Click
        StudentsAdmitCardForm.tsbViewList.PerformClick()
    End Sub

    Private Sub RunSecondMenuAction(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c838609e9f95429a9140e37d9ae15b16a.Click
        StudentsAdmitCardForm.tsbNewList.PerformClick()
    End Sub

    Private Sub RunThirdMenuAction(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c27838c8c470cc9c621f7ad8f6232bc14.Click
        StudentsAdmitCardForm.tsbDeleteList.PerformClick()
    End Sub

    Private Sub RunFourthMenuAction(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c3d304b5a79e0875d964dd54b2f9c7c96.Click
        StudentsAdmitCardForm.tsbCancelList.PerformClick()
    End Sub

    Private Sub SearchOnEnterKey(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SearchTextBox2.KeyDown

        If e.KeyCode = Keys.Enter Then
            StudentsAdmitCardForm.txtStudentUserId.Text = SearchTextBox2.Text.Trim
            StudentsAdmitCardForm.btnSearch.PerformClick()
        End If
    End Sub

    Private Sub FilterKeyPressInput(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchTextBox2.KeyPress
        If e.KeyChar >= "0" And e.KeyChar <= "9" Or e.KeyChar = Chr(Keys.Back) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub CloseFormAndShowDialog(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ce4340afa70a87c17a5518b4f15621d81.Click
        StudentcoursesAndCodeForm.Close()
        Dim DialogResult = StudentcoursesAndCodeForm.ShowDialog()
    End Sub

    Private Sub ShowQuestionBankForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c907e6899a338a41a52600176186a3b42.Click
        ManageThemesForm.MdiParent = Me
        ManageThemesForm.Show()
    End Sub

    Private Sub ShowReportForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c5a6207bb3ee9a1bcf8c069d67dd62a93.Click
        ManageSubThemesForm.MdiParent = Me
        ManageSubThemesForm.Show()
    End Sub

    Private Sub ShowAdminForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cea45e83313c22a8c910448e590ad8a4c.Click
        If Database.ErrorTitle = StringTable.ReadString(61408) Then

            ManageFinancialYearsForm.MdiParent = Me
            ManageFinancialYearsForm.Show()
        Else

            Dim Reply As MsgBoxResult = MsgBox("Access Denied. Only admin System users are allowed to manage the Financial Year records.", MsgBoxStyle.Information, Database.DialogTitle)
            ChangeUserForm.ShowDialog()
        End If


    End Sub


    Private Sub ShowUserForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Database.ErrorTitle = StringTable.ReadString(61408) Then

            ManageTermsAndSemestersForm.MdiParent = Me
            ManageTermsAndSemestersForm.Show()
        Else

            MsgBox("Access Denied. Only admin System users are allowed to manage the Terms and semesters", MsgBoxStyle.Information, Database.DialogTitle)
            ChangeUserForm.ShowDialog()
        End If
    End Sub


    Private Sub ShowSettingsForm(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Database.ErrorTitle = StringTable.ReadString(61408) Then

            UpdateTermRegistrationForm.MdiParent = Me
            UpdateTermRegistrationForm.Show()
        Else

            Dim Reply As MsgBoxResult = MsgBox("Access Denied. Only admin System users are allowed to change the terms and semester records.", MsgBoxStyle.Information, Database.DialogTitle)
            ChangeUserForm.ShowDialog()
        End If


    End Sub


End Class
