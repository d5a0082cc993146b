Imports App

''' <summary>
''' Verification settings of the signed-in user: which questions the verification workspace shows, and the lessons.
''' </summary>
Public Class VerificationSettingsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ShowQuestionsComboBox As New ComboBox With {.Location = New Point(12, 12), .Width = 300, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents LessonsListBox As New CheckedListBox With {.Location = New Point(12, 45), .Size = New Size(300, 150), .CheckOnClick = True}
    Friend WithEvents SaveButton As New Button With {.Location = New Point(12, 205), .Text = "Save"}
    Friend WithEvents CloseButton As New Button With {.Location = New Point(100, 205), .Text = "Cancel", .DialogResult = DialogResult.Cancel}
    ''' <summary>
    ''' Has no control on the form: it is read from the saved row on load and written back unchanged
    ''' on save, so saving keeps the stored AutoCheckCorrectAnswer value instead of resetting it.
    ''' </summary>
    Private _autoCheck As Integer

    Public Sub New()
        Me.Text = "Verification settings"
        Me.ClientSize = New Size(325, 245)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        ' Escape then clicks Cancel, whose DialogResult closes the dialog without calling
        ' UpdateSetting.
        Me.CancelButton = CloseButton
        ' The index is the verification status the workspace loads.
        ShowQuestionsComboBox.Items.AddRange({"Not verified questions", "Verified questions", "Partially verified questions"})
        Me.Controls.AddRange({ShowQuestionsComboBox, LessonsListBox, SaveButton, CloseButton})
    End Sub

    ''' <summary>The verification settings of the signed-in user, a default row written first when there is none.</summary>
    Public Shared Function LoadSettings() As DataRow
        Dim settings As New SettingClassForVerificationModule
        ' The select fills the "defaultSetting" table of Database.DataSet; when the user has no
        ' row yet, a default one is inserted and selected again, so Rows(0) below can be read.
        settings.selectDefaultSettingForVerificationModule()
        If Database.DataSet.Tables("defaultSetting").Rows.Count = 0 Then
            settings.InsertDefaultSettingForVerificationModule()
            settings.selectDefaultSettingForVerificationModule()
        End If
        Return Database.DataSet.Tables("defaultSetting").Rows(0)
    End Function

    Private Sub VerificationSettingsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim settings = LoadSettings()
        ' Val reads the leading number of the cell's text and gives 0 for empty or non-numeric
        ' text, so a missing value loads as 0, which for ShowQuestions is the first entry.
        _autoCheck = CInt(Val(settings("AutoCheckCorrectAnswer").ToString))
        ' A stored number outside 0 to 2 makes this assignment throw, since the list holds three
        ' items.
        ShowQuestionsComboBox.SelectedIndex = CInt(Val(settings("ShowQuestions").ToString))
        PracticeSettingsForm.ShowLessons(LessonsListBox, settings("LearningLessionsIDList").ToString)
    End Sub

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        Dim settings As New SettingClassForVerificationModule
        settings.propAutoCheckCorrectAnswer = _autoCheck
        settings.propShowQuestionsSetting = ShowQuestionsComboBox.SelectedIndex
        settings.propLearningLessionsIDList = PracticeSettingsForm.CheckedLessons(LessonsListBox)
        settings.UpdateSetting()
        ' Set only after UpdateSetting returns, this closes the modal dialog and reports OK to the
        ' caller.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
