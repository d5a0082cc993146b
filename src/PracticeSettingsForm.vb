Imports App

''' <summary>
''' Practice settings of the signed-in user: automatic checking, which questions show, and the lessons.
''' </summary>
Public Class PracticeSettingsForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The auto-check box maps to the stored AutoCheckCorrectAnswer value, which Load reads as
    ''' ticked only when it equals 1 and Save writes back as 1 or 0.
    ''' </summary>
    Friend WithEvents AutoCheckCheckBox As New CheckBox With {.Location = New Point(12, 12), .Text = "Check my answer as soon as I choose", .AutoSize = True}
    Friend WithEvents ShowStatusComboBox As New ComboBox With {.Location = New Point(12, 40), .Width = 300, .DropDownStyle = ComboBoxStyle.DropDownList}
    Friend WithEvents LessonsListBox As New CheckedListBox With {.Location = New Point(12, 75), .Size = New Size(300, 150), .CheckOnClick = True}
    Friend WithEvents SaveButton As New Button With {.Location = New Point(12, 235), .Text = "Save"}
    ''' <summary>
    ''' A button whose DialogResult is Cancel closes a modal form without a handler, and being the
    ''' form's CancelButton lets Escape do the same.
    ''' </summary>
    Friend WithEvents CloseButton As New Button With {.Location = New Point(100, 235), .Text = "Cancel", .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.Text = "Practice settings"
        Me.ClientSize = New Size(325, 275)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.CancelButton = CloseButton
        ' These texts must equal the stored ShowStatus values, because Load selects by matching
        ' the stored text and Save writes the selected text back.
        ShowStatusComboBox.Items.AddRange({"show all status", "All Verified Questions", "Only Full Verified Questions", "Only Partially Verified Questions", "Only Not Verified Questions"})
        Me.Controls.AddRange({AutoCheckCheckBox, ShowStatusComboBox, LessonsListBox, SaveButton, CloseButton})
    End Sub

    Private Sub PracticeSettingsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' LoadSettings inserts a default row when the user has none, so the row read here always
        ' exists.
        Dim settings = PracticeForm.LoadSettings()
        AutoCheckCheckBox.Checked = Val(settings("AutoCheckCorrectAnswer").ToString) = 1
        ShowStatusComboBox.SelectedItem = settings("ShowStatus").ToString
        ' A stored value matching no item leaves no selection, so the first item is chosen; Save's
        ' SelectedItem.ToString needs a selection.
        If ShowStatusComboBox.SelectedIndex < 0 Then ShowStatusComboBox.SelectedIndex = 0
        ShowLessons(LessonsListBox, settings("LearningLessionsIDList").ToString)
    End Sub

    ''' <summary>Lists every lesson, ticking those of the comma-separated id list.</summary>
    Friend Shared Sub ShowLessons(ByVal list As CheckedListBox, ByVal chosenIDList As String)
        ' Ids match as exact strings: "3,7" gives {"3","7"}, ticking lessons 3 and 7, but "3, 7"
        ' would not tick lesson 7.
        Dim chosen = chosenIDList.Split(","c)
        Dim lessons As New LessonMasterClass
        lessons.selectLessons()
        list.Items.Clear()
        For Each lesson As DataRow In Database.DataSet.Tables(Database.tLessons).Rows
            Dim item As New cValue(lesson(Database.fLessonName).ToString, lesson(Database.fLessonID).ToString)
            list.Items.Add(item, chosen.Contains(item.ShortName))
        Next
        list.DisplayMember = "DisplayName"
    End Sub

    ''' <summary>The ids of the ticked lessons, comma-separated.</summary>
    Friend Shared Function CheckedLessons(ByVal list As CheckedListBox) As String
        ' Ids are joined in list order, so ticking lessons 3 and 7 gives "3,7", the form
        ' ShowLessons splits.
        Return String.Join(",", list.CheckedItems.Cast(Of cValue).Select(Function(l) l.ShortName))
    End Function

    Private Sub SaveButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        ' An empty lesson list is refused before anything is written, so this form never stores
        ' one.
        If LessonsListBox.CheckedItems.Count = 0 Then
            MsgBox("Choose the lessons to practise", MsgBoxStyle.Information, Database.DialogTitle)
            Exit Sub
        End If
        Dim settings As New SettingClassForPracticeModule
        settings.propAutoCheckCorrectAnswer = If(AutoCheckCheckBox.Checked, 1, 0)
        settings.propShowStatusSetting = ShowStatusComboBox.SelectedItem.ToString
        settings.propLearningLessionsIDList = CheckedLessons(LessonsListBox)
        settings.UpdateSetting()
        ' Setting DialogResult to OK closes the modal form and returns OK to its caller.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
