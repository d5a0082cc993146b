Imports App

''' <summary>
''' SMTP settings: lists, adds, edits and deletes the SMTP server settings through EmailSMTPServerSettingClass.
''' </summary>
Public Class EmailSMTPSettingForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the setting being edited. A propSMTPServerID of 0 means a new setting, so Save
    ''' inserts; any other ID makes Save update that row.
    ''' </summary>
    Dim SMTPSetting As New EmailSMTPServerSettingClass
    Friend WithEvents SettingsGrid As New DataGridView With {.Location = New Point(12, 12), .Size = New Size(560, 150), .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Friend WithEvents ServerTextBox As New TextBox With {.Location = New Point(120, 175), .Width = 200}
    Friend WithEvents PortTextBox As New TextBox With {.Location = New Point(120, 205), .Width = 80}
    Friend WithEvents UserNameTextBox As New TextBox With {.Location = New Point(120, 235), .Width = 200}
    Friend WithEvents PasswordTextBox As New TextBox With {.Location = New Point(120, 265), .Width = 200, .UseSystemPasswordChar = True}
    Friend WithEvents EnableSSLCheckBox As New CheckBox With {.Location = New Point(350, 175), .Text = "Enable SSL", .AutoSize = True}
    Friend WithEvents DefaultAccountCheckBox As New CheckBox With {.Location = New Point(350, 205), .Text = "Default account", .AutoSize = True}
    Friend WithEvents NewButton As New Button With {.Location = New Point(120, 300), .Text = "New"}
    Friend WithEvents SaveButton As New Button With {.Location = New Point(200, 300), .Text = "Save"}
    Friend WithEvents DeleteButton As New Button With {.Location = New Point(280, 300), .Text = "Delete"}

    Public Sub New()
        Me.Text = "SMTP settings"
        Me.ClientSize = New Size(585, 340)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        ' Labels start at y 178 and step down by 30, so each sits 3 pixels below its text box at
        ' 175, 205, 235 and 265.
        Dim y = 178
        For Each caption In {"SMTP server", "Port", "User name", "Password"}
            Me.Controls.Add(New Label With {.Text = caption, .Location = New Point(12, y), .AutoSize = True})
            y += 30
        Next
        Me.Controls.AddRange({SettingsGrid, ServerTextBox, PortTextBox, UserNameTextBox, PasswordTextBox, EnableSSLCheckBox, DefaultAccountCheckBox, NewButton, SaveButton, DeleteButton})
    End Sub

    Private Sub EmailSMTPSettingForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowSettings()
    End Sub

    ''' <summary>
    ''' After every change, the list is reloaded and rebound, and the editor is reset to a blank new
    ''' setting, so no saved or deleted row stays selected.
    ''' </summary>
    Private Sub ShowSettings()
        SMTPSetting.selectSMTPServersList()
        SettingsGrid.DataSource = Database.DataSet.Tables("SMTPServerSettings")
        ' The handler is called directly with Nothing arguments because it uses neither of them.
        NewButton_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The ID is cleared so the next Save inserts a new row instead of overwriting the row last
    ''' clicked.
    ''' </summary>
    Private Sub NewButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewButton.Click
        SMTPSetting.propSMTPServerID = 0
        For Each box In {ServerTextBox, PortTextBox, UserNameTextBox, PasswordTextBox}
            box.Text = ""
        Next
        EnableSSLCheckBox.Checked = False
        DefaultAccountCheckBox.Checked = False
    End Sub

    Private Sub SettingsGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles SettingsGrid.CellClick
        ' Clicking a header gives RowIndex -1, which has no bound row.
        If e.RowIndex < 0 Then Exit Sub
        Dim row = DirectCast(SettingsGrid.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
        SMTPSetting.propSMTPServerID = row("SMTPServerSettingsID")
        ServerTextBox.Text = row("SMTPServer").ToString
        PortTextBox.Text = row("SMTPPort").ToString
        UserNameTextBox.Text = row("SMTPUserName").ToString
        PasswordTextBox.Text = row("SMTPPassword").ToString
        ' Val turns the stored flag's text into a number, and only a value of exactly 1 checks the
        ' box; an empty or any other value leaves it clear.
        EnableSSLCheckBox.Checked = Val(row("EnableSSL").ToString) = 1
        DefaultAccountCheckBox.Checked = Val(row("DefaultAccount").ToString) = 1
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        SMTPSetting.propSMTPServer = ServerTextBox.Text.Trim
        ' The port is passed as trimmed text and is not checked for being a number here.
        SMTPSetting.propSMTPPort = PortTextBox.Text.Trim
        SMTPSetting.propSMTPUserName = UserNameTextBox.Text.Trim
        ' The password is not trimmed, so leading and trailing spaces stay part of it.
        SMTPSetting.propSMTPPassword = PasswordTextBox.Text
        SMTPSetting.propEnableSSL = If(EnableSSLCheckBox.Checked, 1, 0)
        SMTPSetting.propDefaultAccount = If(DefaultAccountCheckBox.Checked, 1, 0)
        ' The ID picks insert or update, and both results are compared with -1.
        Dim saved = If(SMTPSetting.propSMTPServerID = 0, SMTPSetting.InsertNewSMTPSetting(), SMTPSetting.UpdateSMTPSetting())
        ' A result of -1 counts as saved. Any other result is reported as a duplicate server and
        ' user name, and the editor keeps its values so they can be corrected.
        If saved = -1 Then
            ShowSettings()
        Else
            MsgBox("This SMTP server and user name are already saved", MsgBoxStyle.Exclamation, Database.DialogTitle)
        End If
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        ' Deleting needs a row to have been clicked since the last reset.
        If SMTPSetting.propSMTPServerID = 0 Then Exit Sub
        SMTPSetting.DeleteSMTPSetting()
        ShowSettings()
    End Sub
End Class
