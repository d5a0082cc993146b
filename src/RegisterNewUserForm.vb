''' <summary>
''' Collects a new username and password, validates both, and passes them to the UserMasterClass1
''' instance for insertion. Pressing Enter in the username box moves focus to the password box, and
''' Enter there clicks the register button, so keyboard entry follows the same path as a mouse
''' click. The register handler stops at the first failing check, shows a message and refocuses the
''' offending box. Only after a successful insert does it call AddNewVisitStatusUserIDColumn. On
''' success the form closes; on failure it stays open for another attempt.
''' </summary>
Public Class RegisterNewUserForm

    ''' <summary>
    ''' One instance lives as long as the form, and its properties are reassigned just before each
    ''' insert attempt.
    ''' </summary>
    Dim UserMasterClass1 As New UserMasterClass

    Private Sub RegisterNewUserForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Private Sub txtUsername_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtUsername.KeyDown
        If e.KeyCode = Keys.Enter Then
            _txtPassword.Focus()
        End If
    End Sub

    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtPassword.KeyDown
        If e.KeyCode = Keys.Enter Then
            BtnRegisterNewUser.PerformClick()
        End If
    End Sub

    Private Sub BtnRegisterNewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRegisterNewUser.Click
        ' Each box is checked for blank and then for short length, both on trimmed text.
        ' Whitespace-only input therefore gets the blank message, and "  ab " counts as 2
        ' characters and is rejected as too short.
        If _txtUsername.Text.Trim.Length = 0 Then
            Dim MsgBoxResult As MsgBoxResult
            MsgBoxResult = MsgBox("Username cant be blank", MsgBoxStyle.Exclamation, App.Database.DialogTitle)
            _txtUsername.Focus()
            Exit Sub
        End If
        If _txtUsername.Text.Trim.Length < 3 Then
            Dim MsgBoxResult As MsgBoxResult
            MsgBoxResult = MsgBox("Please enter atleast 3 characters for Username", MsgBoxStyle.Exclamation, App.Database.DialogTitle)
            _txtUsername.Focus()
            Exit Sub
        End If
        If _txtPassword.Text.Trim.Length = 0 Then
            MsgBox("Password cant be blank", MsgBoxStyle.Exclamation, App.Database.DialogTitle)
            _txtPassword.Focus()
            Exit Sub
        End If
        If _txtPassword.Text.Trim.Length < 3 Then
            Dim MsgBoxResult As MsgBoxResult
            MsgBoxResult = MsgBox("Please enter atleast 3 characters for Password", MsgBoxStyle.Exclamation, App.Database.DialogTitle)
            _txtPassword.Focus()
            Exit Sub
        End If
        ' The trimmed text is stored, so the saved values match what the length checks measured.
        UserMasterClass1.propUserName = _txtUsername.Text.Trim
        UserMasterClass1.propPassword = _txtPassword.Text.Trim
        Dim isCompleted As Boolean = UserMasterClass1.InsertNewUser
        If isCompleted = True Then
            ' A failure here only shows a warning, and the success message and close still follow.
            If UserMasterClass1.AddNewVisitStatusUserIDColumn = False Then
                Dim MsgBoxResult1 As MsgBoxResult
                MsgBoxResult1 = MsgBox("FAILED TO ADD IMPORTANT COLUMN IN DATABASE - PLEASE CONTACT ADMINISTRATOR", MsgBoxStyle.Exclamation, App.Database.DialogTitle)
            End If
            Dim MsgBoxResult As MsgBoxResult
            MsgBoxResult = MsgBox("User Registered Successfully", MsgBoxStyle.Information, App.Database.DialogTitle)
            Me.Close()
        Else
            ' The form stays open with its entries intact so the user can retry.
            MsgBox("COULD NOT REGISTER NEW USER...CONTACT ADMINISTRATOR", MsgBoxStyle.Exclamation, App.Database.DialogTitle)
            _txtUsername.Focus()
        End If
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub
End Class
