Imports Computer_Question_Bank
Imports Computer_Question_Bank.My

''' <summary>Sign-in, registration, forgot password and the signed-in user's home screen.</summary>
<TestFixture>
Public Class SignInTests

    ''' <summary>
    ''' Runs once for the whole fixture and empties the user table. The user list is then loaded
    ''' under Answering, and the empty result shows that loading it opened no message box.
    ''' </summary>
    <OneTimeSetUp>
    Public Sub StartWithTheAdminAlone()
        Sql("delete from tblUserMaster")
        ' The admin row comes with the visit status column's default, without a message.
        Assert.That(Answering(Sub() Call New UserMasterClass().selectUsers()), Iz.Empty)
    End Sub

    ''' <summary>
    ''' Finds a user's id by exact name. Single quotes are doubled so that a name such as O'Brien
    ''' stays inside the SQL literal.
    ''' </summary>
    Private Function UserId(ByVal name As String) As Integer
        Return CInt(Scalar("select UserID from tblUserMaster where UserName = '" & name.Replace("'", "''") & "'"))
    End Function

    ''' <summary>
    ''' Deletes any earlier row of that name first. A rerun then inserts the user fresh instead of
    ''' meeting the refusal InsertNewUser gives for a name that already exists.
    ''' </summary>
    Private Sub AddUser(ByVal name As String, ByVal password As String)
        Sql("delete from tblUserMaster where UserName = '" & name & "'")
        Dim users As New UserMasterClass With {.propUserName = name, .propPassword = password}
        users.InsertNewUser()
    End Sub

    ''' <summary>
    ''' Opens the sign-in dialog over the main window that OpenDatabase has already shown, and
    ''' returns it still open for the test to fill in.
    ''' </summary>
    Private Function ShowLogin() As LoginForm
        OpenDatabase()
        ' The main window's handle, as when it is on screen (its Load, which opens the connection, has run).
        Assert.That(MyProject.Forms.MDIParentFormNew.Handle, Iz.Not.EqualTo(IntPtr.Zero))
        Dim form As New LoginForm
        ' Pump runs inside Answering so that Load and the events it queues are handled while the
        ' timer is still answering message boxes.
        Answering(Sub()
                      form.Show()
                      Pump()
                  End Sub)
        ' The user-log upkeep after the list is filled runs hidden SQL and stops there.
        Assert.That(Activate(form), Iz.InstanceOf(Of Exception))
        Return form
    End Function

    <Test>
    Public Sub SignInAcceptsTheRightPasswordAndRefusesAWrongOne()
        AddUser("signin-user", "secret")
        Dim form = ShowLogin()
        ' The combo's value is the user id as a string; the check below compares it the same way.
        form.UserNameComboBox.SelectedValue = UserId("signin-user").ToString
        form.PasswordTextBox.Text = "wrong"
        ' A wrong password gives exactly one message box with this text and leaves the dialog
        ' open.
        Assert.That(Answering(Sub() form.LoginButton.PerformClick()), Iz.EqualTo({"Invalid Login Name or Password ..!"}))
        Assert.That(form.IsDisposed, Iz.False)
        ' The dialog is activated again when the message box closes; the chosen user stays.
        Assert.That(Activate(form), Iz.Null)
        Assert.That(form.UserNameComboBox.SelectedValue, Iz.EqualTo(UserId("signin-user").ToString))
        form.PasswordTextBox.Text = "secret"
        ' With the right password no message box opens. The dialog disposes itself, and the home
        ' form becomes an MDI child of the main window.
        Assert.That(Answering(Sub() form.LoginButton.PerformClick()), Iz.Empty)
        Assert.That(form.IsDisposed)
        Dim main = MyProject.Forms.MDIParentFormNew
        Assert.That(MyProject.Forms.LearningPerformanceForm.MdiParent, Iz.SameAs(main))
        ' The shared Database state now names the signed-in user, and other forms read it from
        ' there.
        Assert.That(Database.CurrentUserName, Iz.EqualTo("signin-user"))
        Assert.That(Database.CurrentUserID, Iz.EqualTo(UserId("signin-user")))
        ' A plain user gets the practice tab but not the admin dashboard.
        Assert.That(main.AdminDashboardRibbonTab.Visible, Iz.False)
        Assert.That(main.PracticeTab.Visible, Iz.True)
    End Sub

    <Test>
    Public Sub SignInAsksForAUserWhenNoneIsChosen()
        Dim form = ShowLogin()
        ' Index 0 and index 1 both give the same single prompt and no sign-in.
        For Each index In {0, 1}
            form.UserNameComboBox.SelectedIndex = index
            Assert.That(Answering(Sub() form.LoginButton.PerformClick()), Iz.EqualTo({"Select User Name"}))
        Next
        ' Closed by hand because no sign-in disposed it.
        form.Close()
    End Sub

    <Test>
    Public Sub AdminSignsInAndSeesEveryTab()
        Dim form = ShowLogin()
        ' The test signs in with id 1 as the admin, typing no password. Each of the three
        ' admin-only tabs must then be visible.
        form.UserNameComboBox.SelectedValue = "1"
        Assert.That(Answering(Sub() form.LoginButton.PerformClick()), Iz.Empty)
        Dim main = MyProject.Forms.MDIParentFormNew
        Assert.That(main.AdminDashboardRibbonTab.Visible And main.MastersRibbonTab.Visible And main.AdminQuestionVerificationRibbonTab.Visible)
    End Sub

    <Test>
    Public Sub RegisteringStoresANameWithAQuoteAndRefusesADuplicate()
        OpenDatabase()
        ' The doubled quote is SQL's escape, and the trailing % also clears longer names from
        ' earlier runs.
        Sql("delete from tblUserMaster where UserName like 'O''Brien%'")
        Dim form As New RegisterNewUserForm
        Answering(Sub() form.Show())
        ' Both the name and the password carry a quote. The count query below proves that both
        ' were stored literally.
        form._txtUsername.Text = "O'Brien"
        form._txtPassword.Text = "pa'ss"
        Assert.That(Answering(Sub() form.BtnRegisterNewUser.PerformClick()), Iz.EqualTo({"User Registered Successfully"}))
        Assert.That(CInt(Scalar("select count(*) from tblUserMaster where UserName = 'O''Brien' and Password = 'pa''ss'")), Iz.EqualTo(1))
        ' After registering, the schema default of tblvisitstatus.UserID equals the new user's id,
        ' so registration changes that column's default.
        Assert.That(Scalar("select column_default from information_schema.columns where table_schema = 'dbo' and lower(table_name) = 'tblvisitstatus' and column_name = 'UserID'"),
                    Iz.EqualTo(UserId("O'Brien").ToString))
        ' A second registration of the same name ends with the failure text; only the last message
        ' is checked.
        form = New RegisterNewUserForm
        Answering(Sub() form.Show())
        form._txtUsername.Text = "O'Brien"
        form._txtPassword.Text = "other"
        Assert.That(Answering(Sub() form.BtnRegisterNewUser.PerformClick()).Last, Iz.EqualTo("COULD NOT REGISTER NEW USER...CONTACT ADMINISTRATOR"))
        ' Each field needs at least 3 characters. A 2-character name, then a 2-character password,
        ' each give only their own message.
        form._txtUsername.Text = "ab"
        Assert.That(Answering(Sub() form.BtnRegisterNewUser.PerformClick()), Iz.EqualTo({"Please enter atleast 3 characters for Username"}))
        form._txtUsername.Text = "abcd"
        form._txtPassword.Text = "pw"
        Assert.That(Answering(Sub() form.BtnRegisterNewUser.PerformClick()), Iz.EqualTo({"Please enter atleast 3 characters for Password"}))
        form.Close()
    End Sub

    <Test>
    Public Sub ForgotPasswordChangesThePasswordSignInChecks()
        AddUser("forgot-user", "old-pw")
        Dim login = ShowLogin()
        ' The help item is a label with no PerformClick, so Click raises OnClick. onForm receives
        ' the forgot-password dialog once it is visible.
        Dim texts = Answering(Sub() Click(login.HelpLabel), onForm:=
            Sub(f)
                Dim dialog = DirectCast(f, ForgotPasswordFrm)
                ' An unknown name comes first, then the real one, in the same dialog. The two
                ' messages must come back in that order.
                dialog.UserNameTextBox.Text = "nobody-here"
                dialog.NewPasswordTextBox.Text = "new-pw"
                dialog.SaveButton.PerformClick()
                dialog.UserNameTextBox.Text = "forgot-user"
                dialog.SaveButton.PerformClick()
            End Sub)
        Assert.That(texts, Iz.EqualTo({"No user of that name", "Password changed"}))
        ' Signing in on the same login dialog with the new password proves the stored password
        ' changed.
        login.UserNameComboBox.SelectedValue = UserId("forgot-user").ToString
        login.PasswordTextBox.Text = "new-pw"
        Assert.That(Answering(Sub() login.LoginButton.PerformClick()), Iz.Empty)
        Assert.That(login.IsDisposed)
    End Sub

    <Test>
    Public Sub AfterAChangeOfUserTheHomeWindowIsTheNewUsers()
        AddUser("first-user", "pw1")
        AddUser("second-user", "pw2")
        Dim second = UserId("second-user")
        ' Clears the second user's attempts and the ids 91 and 92, so the inserts below cannot
        ' clash with existing rows.
        Sql("delete from DB_CREATOR.QUESTIONATTEMPT where USERID = " & second & " or QUEATTEMPTID in (91, 92)")
        Sql("insert into DB_CREATOR.QUESTIONATTEMPT values (91, " & second & ", 1, 'Right', ''), (92, " & second & ", 2, 'Wrong', '')")
        Dim login = ShowLogin()
        login.UserNameComboBox.SelectedValue = UserId("first-user").ToString
        login.PasswordTextBox.Text = "pw1"
        Answering(Sub() login.LoginButton.PerformClick())
        Assert.That(MyProject.Forms.LearningPerformanceForm.LabelUserName.Text, Iz.EqualTo("first-user"))
        ' A plain user's Activate is refused and the sign-in dialog is shown again.
        Answering(Sub() Click(MyProject.Forms.MDIParentFormNew.Activate_RibbonButton), onForm:=
            Sub(f)
                ' onForm is called for every new visible form, so forms other than the sign-in
                ' dialog are skipped.
                Dim dialog = TryCast(f, LoginForm)
                If dialog Is Nothing Then Return
                ' Activated runs first, as in ShowLogin, before the user and password are filled
                ' in.
                Activate(dialog)
                dialog.UserNameComboBox.SelectedValue = second.ToString
                dialog.PasswordTextBox.Text = "pw2"
                dialog.LoginButton.PerformClick()
            End Sub)
        Dim home = MyProject.Forms.LearningPerformanceForm
        Assert.That(home.LabelUserName.Text, Iz.EqualTo("second-user"))
        ' The second user has two attempts, one Right and one Wrong, which give the five series
        ' values 2, 2, 1, 1, 0.
        Assert.That(home.Chart1.ChartGroups(0).ChartData.SeriesList.Select(Function(s) home.Chart1.SeriesValue(s)), Iz.EqualTo({2, 2, 1, 1, 0}))
    End Sub

    <Test>
    Public Sub TheMainWindowResizesAfterTheHomeWindowIsClosed()
        AddUser("resize-user", "pw")
        ' A new main window, signed in at its Load as the program starts, so the home window is open then.
        MyProject.Forms.MDIParentFormNew = Nothing
        Database.Connection.Close()
        ShowMainWindow(Sub(login)
                           Activate(login)
                           login.UserNameComboBox.SelectedValue = UserId("resize-user").ToString
                           login.PasswordTextBox.Text = "pw"
                           login.LoginButton.PerformClick()
                       End Sub)
        Dim main = MyProject.Forms.MDIParentFormNew
        ' Closing the home window is the step under test; the resizes that follow must raise
        ' nothing.
        MyProject.Forms.LearningPerformanceForm.Close()
        Dim start = main.Size
        ' Errors gathers exceptions from event handlers through Application.ThreadException. It is
        ' cleared so that only those from this resize count.
        Errors.Clear()
        ' Resizing away and back runs the layout handlers twice. The client width must then return
        ' to the starting 1000.
        main.Size = New Size(1280, 1000)
        main.Size = start
        Pump()
        Assert.That(Errors, Iz.Empty)
        Assert.That(main.ClientSize.Width, Iz.EqualTo(1000))
    End Sub

    <Test>
    Public Sub PerformanceCountsAreTheSignedInUsers()
        OpenDatabase()
        Sql("delete from DB_CREATOR.QUESTIONATTEMPT")
        ' User 7 has four rows, with results Right, Wrong, N/A and empty, which give 4, 3, 1, 1,
        ' 1. User 8's row shows that other users' attempts are left out.
        Sql("insert into DB_CREATOR.QUESTIONATTEMPT values (1, 7, 1, 'Right', ''), (2, 7, 2, 'Wrong', ''), (3, 7, 3, 'N/A', ''), (4, 7, 4, '', ''), (5, 8, 1, 'Right', '')")
        ' The user is set directly rather than through a sign-in.
        Database.CurrentUserID = 7
        Dim form As New LearningPerformanceForm
        Answering(Sub() form.Show())
        Dim series = form.Chart1.ChartGroups(0).ChartData.SeriesList
        Assert.That(series.Select(Function(s) form.Chart1.SeriesValue(s)), Iz.EqualTo({4, 3, 1, 1, 1}))
        form.Close()
    End Sub

End Class
