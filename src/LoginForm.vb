Imports App

Public Class LoginForm
    ''' <summary>
    ''' UserBL carries user ID and password state between calls. BtnLogin_Click sets propUserID
    ''' before calling FindUserName, and sets propUserID and propPassword before calling
    ''' VerifyUserLogin.
    ''' </summary>
    Dim UserBL As New UserMasterClass
    ' Set by the first activation of each showing, which fills the user list.
    Dim UserListLoaded As Boolean

    ''' <summary>
    ''' Calls UserBL.selectUsers(), then reads the rows of tblUserMaster from the shared DataSet. It
    ''' turns each row into a cValue item and binds the list to the user combo box.
    ''' </summary>
    Private Sub SelectUsers()

        UserBL.selectUsers()
        Dim noAL As New ArrayList
        ' The two leading items both carry the value "0", which BtnLogin_Click treats as no user
        ' chosen. Index 0 is a blank entry and index 1 is the prompt.
        noAL.Add(New cValue("", "0"))
        noAL.Add(New cValue("-- Select User Name --", "0"))
        Dim tmp, tmpVal As String
        For i As Integer = 0 To Database.DataSet.Tables("tblUserMaster").Rows.Count - 1
            ' The display text is the trimmed name, " - ", the trimmed ID and a string-table
            ' suffix. The value is the trimmed ID alone, so a row with UserID " 5" gives the value
            ' "5".
            tmp = Database.DataSet.Tables("tblUserMaster").Rows(i)("UserName").ToString.Trim & " - " & Database.DataSet.Tables("tblUserMaster").Rows(i)("UserID").ToString.Trim & StringTable.ReadString(22752)
            tmpVal = Database.DataSet.Tables("tblUserMaster").Rows(i)("UserID").ToString.Trim
            noAL.Add(New cValue(tmp, tmpVal))
        Next
        ' The combo box binds to its own ArrayList, so clearing tblUserMaster afterwards leaves
        ' its items in place. DisplayMember and ValueMember name the cValue properties that
        ' binding reads.
        UserNameComboBox.DataSource = noAL
        UserNameComboBox.DisplayMember = "DisplayName"
        UserNameComboBox.ValueMember = "ShortName"

        ' The table is emptied once it has been copied, so a later load does not start with the
        ' old rows.
        If Database.DataSet.Tables.Contains("tblUserMaster") Then Database.DataSet.Tables("tblUserMaster").Clear()
        ' Starting on the blank entry means a name must be picked before login can pass the
        ' value-0 check.
        UserNameComboBox.SelectedIndex = 0

    End Sub

    Private Sub LoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Enter in the user list moves focus to the password box. The Boolean that Focus returns is
    ''' not used.
    ''' </summary>
    Private Sub CboUserName_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles UserNameComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim bn As Boolean = PasswordTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the password box runs the same code as clicking Login.
    ''' </summary>
    Private Sub txtPassword_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PasswordTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            LoginButton.PerformClick()
        End If
    End Sub

    Private Sub BtnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoginButton.Click
        Dim MyConnection As MySql.Data.MySqlClient.MySqlConnection
        ' SelectedValue holds a string, and VB converts it for the numeric compare. Both leading
        ' entries ("0") stop here and focus returns to the list.
        If UserNameComboBox.SelectedValue = 0 Then
            Dim mg As MsgBoxResult = MsgBox("Select User Name", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Dim fc As Boolean = UserNameComboBox.Focus()
            Exit Sub
        End If
        ' These session values are set before any check, so they hold the chosen user even when
        ' the login then fails.
        Database.CurrentUserID = UserNameComboBox.SelectedValue
        UserBL.propUserID = UserNameComboBox.SelectedValue
        Database.CurrentUserName = UserBL.FindUserName()
        UserBL.propUserID = UserNameComboBox.SelectedValue
        UserBL.propPassword = PasswordTextBox.Text.ToString.Trim
        ' User 1 gets one string-table entry and every other user gets another. The registration
        ' check below runs only when ErrorTitle comes out empty.
        Database.ErrorTitle = If(UserNameComboBox.SelectedValue = 1, StringTable.ReadString(61408), StringTable.ReadString(66751))
        ' For user 1 the main window and LearningPerformanceForm are shown before anything typed
        ' is checked.
        If UserNameComboBox.SelectedValue = 1 Then
            MDIParentFormNew.ShowTabsForRole()
            LearningPerformanceForm.Dispose()
            LearningPerformanceForm.MdiParent = MDIParentFormNew
            LearningPerformanceForm.Show()
            ' The check runs only when text was typed and ErrorTitle is empty. When it is skipped,
            ' IsDirty keeps whatever value it already had.
            If (PasswordTextBox.Text.ToString.Trim.Length > 0 And Database.ErrorTitle = "") Then
                MyConnection = New MySql.Data.MySqlClient.MySqlConnection
                MyConnection = New MySql.Data.MySqlClient.MySqlConnection
                MyConnection.ConnectionString = Database.DefaultTitle
                Dim Cmd As MySql.Data.MySqlClient.MySqlCommand
                Cmd = New MySql.Data.MySqlClient.MySqlCommand
                Dim Da As MySql.Data.MySqlClient.MySqlDataAdapter
                Da = New MySql.Data.MySqlClient.MySqlDataAdapter
                Try
                    MyConnection.Open()
                    ' The UserID in the query comes from Database.Answer, not from the selected
                    ' user. The typed text is bound as @SoftwareKey in a LIKE match, so any % or _
                    ' in it acts as a pattern character.
                    Dim Query As String = "Select * from `tblsoftwareReg` WHERE `UserID`=" & Database.Answer.ToString &
                    " and `Softwarekey` like @SoftwareKey "
                    Cmd.Connection = MyConnection
                    Cmd.CommandText = Query
                    Cmd.Parameters.AddWithValue("@SoftwareKey", PasswordTextBox.Text.ToString.Trim)
                    Da.SelectCommand = Cmd
                    ' Fill appends to an existing table, so the table is cleared first. That way
                    ' the row count reflects only this query.
                    If Database.DataSet.Tables.Contains("tmpSR") Then Database.DataSet.Tables("tmpSR").Clear()

                    Da.Fill(Database.DataSet, "tmpSR")
                    Cmd.Parameters.Clear()
                    ' One or more matching rows sets IsDirty and shows and enables both
                    ' online-update items. No match hides and disables them.
                    If Database.DataSet.Tables("tmpSR").Rows.Count >= 1 Then
                        Database.IsDirty = True
                        MDIParentFormNew.OnlineUpdate_RibbonGroup.Enabled = True
                        MDIParentFormNew.OnlineUploadNewAndModifiedQuestions.Enabled = True
                        MDIParentFormNew.OnlineUpdate_RibbonGroup.Visible = True
                        MDIParentFormNew.OnlineUploadNewAndModifiedQuestions.Visible = True
                    Else
                        Database.IsDirty = False
                        MDIParentFormNew.OnlineUpdate_RibbonGroup.Enabled = False
                        MDIParentFormNew.OnlineUploadNewAndModifiedQuestions.Enabled = False
                        MDIParentFormNew.OnlineUpdate_RibbonGroup.Visible = False
                        MDIParentFormNew.OnlineUploadNewAndModifiedQuestions.Visible = False
                    End If
                Catch ex As Exception
                    ' A failure while opening or querying shows this message and leaves the login
                    ' form open.
                    Dim mg2 As MsgBoxResult = MsgBox("Unable to Read File Please Contact your " & _
                    "Administrator ", MsgBoxStyle.Exclamation, "Error: Connecting Server!")
                    Exit Sub
                End Try
            End If
            ' The form closes when the key matched or the box was empty. Otherwise it stays open
            ' with the registration message.
            If (Database.IsDirty = True Or PasswordTextBox.Text.ToString.Trim = "") Then
                Me.Close()
            Else
                Dim mg1 As MsgBoxResult = MsgBox("Please Register the Software ", MsgBoxStyle.Exclamation, "Error: Connecting Server!")
            End If
        Else
            ' Every user other than 0 and 1 is checked by UserBL, using the ID and password set
            ' above.
            If UserBL.VerifyUserLogin = True Then
                MDIParentFormNew.ShowTabsForRole()
                LearningPerformanceForm.Dispose()
                LearningPerformanceForm.MdiParent = MDIParentFormNew
                LearningPerformanceForm.Show()
                Me.Close()
            Else
                ' On failure focus goes back to the password box and the chosen user stays
                ' selected.
                Dim mg As MsgBoxResult = MsgBox("Invalid Login Name or Password ..!", MsgBoxStyle.Critical, Database.DialogTitle)
                Dim bn As Boolean = PasswordTextBox.Focus()
            End If
        End If

    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        ' Cancel ends the whole application, not just this form.
        Application.Exit()
    End Sub

    Private Sub HelpLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpLabel.Click
        ' The dialog is modal and its result is not used.
        Dim result As DialogResult = ForgotPasswordFrm.ShowDialog
    End Sub

#Region "clear User Log chamber"

    ''' <summary>
    ''' Deletes every row of tmpUserLog through the shared Database.Command. Any error is swallowed
    ''' after the parameters are cleared, so activation goes on to the next step.
    ''' </summary>
    Private Sub ClearUserLog()

        Try
            Database.Command.Parameters.Clear()
            Database.Command.CommandText = "DELETE from `tmpUserLog`"
            Database.Command.CommandType = CommandType.Text
            Database.Command.Connection = Database.Connection
            Database.Command.ExecuteNonQuery()
        Catch ex As Exception
            Database.Command.Parameters.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a string-table statement through the same shared command, with the same
    ''' swallow-on-error handling. It runs right after ClearUserLog.
    ''' </summary>
    Private Sub InsertUserLog()

        Try
            Database.Command.Parameters.Clear()
            Database.Command.CommandText = StringTable.ReadString(71343)
            Database.Command.CommandType = CommandType.Text
            Database.Command.Connection = Database.Connection
            Database.Command.ExecuteNonQuery()
        Catch ex As Exception
            Database.Command.Parameters.Clear()
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Fills a DataSet table whose name and query come from the string table, clearing it first so
    ''' rows do not pile up. Errors here are not caught and reach LoginForm_Activated.
    ''' </summary>
    Private Sub SelectUserLogRows()

        Database.InsertCommand.CommandText = StringTable.ReadString(71676)
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        If Database.DataSet.Tables.Contains(StringTable.ReadString(71791)) Then Database.DataSet.Tables(StringTable.ReadString(71791)).Clear()
        Dim rowCount As Integer = Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(71791))
        Database.InsertCommand.Parameters.Clear()
    End Sub

    ''' <summary>
    ''' Loads the rows, then runs one statement per row through Database.DeleteCommand, then one
    ''' final statement. Errors are not caught.
    ''' </summary>
    Private Sub ProcessUserLogRows()

        SelectUserLogRows()
        Dim thirdColumn, secondColumn As String
        Dim loginName As String
        For i As Integer = 0 To Database.DataSet.Tables(StringTable.ReadString(71791)).Rows.Count - 1
            loginName = Database.DataSet.Tables(StringTable.ReadString(71791)).Rows(i)("UserID").ToString.Trim
            secondColumn = Database.DataSet.Tables(StringTable.ReadString(71791)).Rows(i)(StringTable.ReadString(71854)).ToString.Trim
            thirdColumn = Database.DataSet.Tables(StringTable.ReadString(71791)).Rows(i)(StringTable.ReadString(71867)).ToString.Trim
            ' The text is built in a fixed order: prefix, UserID, piece, third column, piece,
            ' second column, closing piece. Each row's values are concatenated directly into the
            ' statement.
            Database.DeleteCommand.CommandText = StringTable.ReadString(26497) & loginName.ToString & StringTable.ReadString(26606) & thirdColumn.ToString & StringTable.ReadString(26611) & secondColumn.ToString & StringTable.ReadString(1272)
            Database.DeleteCommand.CommandType = CommandType.Text
            Database.DeleteCommand.Connection = Database.Connection
            Dim affected As Integer = Database.DeleteCommand.ExecuteNonQuery
            Database.DeleteCommand.Parameters.Clear()
        Next
        ' The final statement runs once, after the loop, through SelectCommand with
        ' ExecuteNonQuery.
        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection
        Database.SelectCommand.CommandText = StringTable.ReadString(71892)
        Database.SelectCommand.ExecuteNonQuery()
        Database.SelectCommand.Parameters.Clear()
    End Sub

    Private Sub Update_User_Log()

        Database.Command.CommandText = "select count(*) from `tmpUserLog` "
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection
        ' At most one ADMIN row is added per call. A count of 46 becomes 47, and a count of 47 or
        ' more adds nothing.
        If Database.Command.ExecuteScalar < 47 Then
            Database.Command.CommandText = "INSERT INTO `tmpUserLog`(`UserID`,`LoginName`,`LoginDateTime`) " & _
            "VALUES('1','ADMIN', CURRENT_TIMESTAMP)"
            Database.Command.Parameters.Clear()
            Dim int As Integer = Database.Command.ExecuteNonQuery
            Database.Command.Parameters.Clear()
        End If

        ' The same counting query runs again after the possible inserts. If those inserts lift the
        ' result to 23 or more, the delete below runs in this same call.
        Database.Command.CommandText = StringTable.ReadString(11164)
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection
        If Database.Command.ExecuteScalar < 23 Then
            Database.Command.CommandText = StringTable.ReadString(72295)
            Database.Command.Parameters.Clear()
            Dim int2 As Integer = Database.Command.ExecuteNonQuery
            Database.Command.Parameters.Clear()
            Database.SelectCommand.CommandType = CommandType.Text
            Database.SelectCommand.Connection = Database.Connection
            Database.SelectCommand.CommandText = StringTable.ReadString(72617)
            Dim int3 As Integer = Database.SelectCommand.ExecuteNonQuery
        End If

        Database.Command.CommandText = StringTable.ReadString(11164)
        If Database.Command.ExecuteScalar >= 23 Then
            ' Removes every row of tmpUserLog, including any ADMIN row added above.
            Database.Command.CommandText = "delete from `tmpUserLog`"
            Database.Command.Parameters.Clear()
            Dim int1 As Integer = Database.Command.ExecuteNonQuery
            Database.Command.Parameters.Clear()
        End If

    End Sub
    ''' <summary>
    ''' Activated fires on every return to this form. Only the first one loads the user list and
    ''' then runs the log steps in a fixed order: clear, insert, process, update. Each step executes
    ''' against Database.Connection, which ADO.NET requires to be open.
    ''' </summary>
    Private Sub LoginForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Coming back from a message box or the forgot-password dialog keeps the chosen user.
        If UserListLoaded Then Exit Sub
        ' The flag is set before the calls below. If one of them throws, the next activation does
        ' not repeat them.
        UserListLoaded = True
        SelectUsers()
        ClearUserLog()

        InsertUserLog()

        ProcessUserLogRows()

        Update_User_Log()

    End Sub

    Private Sub LoginForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Resetting the flag makes a later showing of this form reload the users and rerun the log
        ' steps.
        UserListLoaded = False
    End Sub

End Class
