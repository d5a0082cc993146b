Imports App

''' <summary>
''' Forgot password: sets a new password for a user name.
''' </summary>
Public Class ForgotPasswordFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Carries the user name and the new password into UpdatePassword.
    ''' </summary>
    Dim UserBL As New UserMasterClass
    Friend WithEvents UserNameTextBox As New TextBox With {.Location = New Point(150, 15), .Width = 200}
    Friend WithEvents NewPasswordTextBox As New TextBox With {.Location = New Point(150, 45), .Width = 200, .UseSystemPasswordChar = True}
    ''' <summary>
    ''' With DialogResult None, clicking Save does not close the dialog by itself; the form closes
    ''' only when the handler sets OK after a successful update.
    ''' </summary>
    Friend WithEvents SaveButton As New Button With {.Location = New Point(150, 80), .Text = "Save", .DialogResult = DialogResult.None}
    Friend WithEvents CloseButton As New Button With {.Location = New Point(250, 80), .Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Forgot password"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(370, 120)
        Me.CancelButton = CloseButton
        ' Enter triggers Save and Escape triggers Cancel.
        Me.AcceptButton = SaveButton
        Me.Controls.Add(New Label With {.Text = "Username", .Location = New Point(15, 18), .AutoSize = True})
        Me.Controls.Add(New Label With {.Text = "New password", .Location = New Point(15, 48), .AutoSize = True})
        Me.Controls.AddRange({UserNameTextBox, NewPasswordTextBox, SaveButton, CloseButton})
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' Length is counted after trimming, so "  ab " (2 characters) is rejected. The user name
        ' is not checked here.
        If NewPasswordTextBox.Text.Trim.Length < 3 Then
            MsgBox("Please enter atleast 3 characters for Password", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Exit Sub
        End If
        UserBL.propUserName = UserNameTextBox.Text.Trim
        ' The trimmed password is what gets saved, matching the length check above.
        UserBL.propPassword = NewPasswordTextBox.Text.Trim
        ' A False result is reported as no matching user name, and the dialog stays open for
        ' another try.
        If UserBL.UpdatePassword() Then
            MsgBox("Password changed", MsgBoxStyle.Information, Database.DialogTitle)
            ' When the form is shown with ShowDialog, setting DialogResult closes it and returns
            ' OK to the caller.
            Me.DialogResult = DialogResult.OK
        Else
            MsgBox("No user of that name", MsgBoxStyle.Exclamation, Database.DialogTitle)
        End If
    End Sub
End Class
