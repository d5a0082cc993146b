' Loads one stored question into the form by the ID typed in the search box, and lets a grid click
' put a row's ID into that box. LoadQuestionById runs the lookup and checks that the first table
' has a row. It finds that row's lesson in the lesson list and rebuilds the selection chain from
' university down to question type. If every level is selected and the type matches the expected
' text, it fills the question fields read-only from the row and sets the buttons for editing or
' deleting.
Imports App

Partial Public Class QuestionBankCreationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These WithEvents declarations let QuestionsGrid's CellClick be wired through a Handles
    ''' clause, and let the lookup set the remaining option combo boxes by SelectedValue.
    ''' </summary>
    Friend WithEvents ChoicesFontSizeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents StatusComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LevelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents CategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents HintFontSizeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents QuestionsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents SearchIdTextBox As System.Windows.Forms.TextBox

    Private Sub LoadQuestionById()

        ' The trimmed search text is set on the question bank object before the lookup call, since
        ' that call takes no arguments.
        _questionBank.propQuestionID = SearchIdTextBox.Text.ToString.Trim
        _questionBank.selectMultipleChoiceQuestionForTheSpecifiedQuestionID()

        ' An empty table means no question exists for the ID, and the outer Else shows a warning
        ' instead.
        If Database.DataSet.Tables(StringTable.ReadString(18552)).Rows.Count > 0 Then
            ' Only the first row is read, so if the ID matched several rows the rest are ignored.
            Dim selectedLessonID As Integer = CInt(Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54197)))


            _lessonMaster.selectLessons()

            ' This scan looks for the row whose lesson ID equals the question's lesson. Exit For
            ' stops at the first match; if none matches, no combo is changed and the check after
            ' the loop decides what happens.
            For i As Integer = 0 To Database.DataSet.Tables(StringTable.ReadString(12393)).Rows.Count() - 1

                If selectedLessonID = Database.DataSet.Tables(StringTable.ReadString(12393)).Rows(i).Item(StringTable.ReadString(54197)) Then

                    ' Each list is bound before its value is set, going from university down to
                    ' lesson. A SelectedValue can only match an item that is already in the bound
                    ' list, so this order matters.
                    BindUniversities()
                    UniversityNameComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(12393)).Rows(i).Item(StringTable.ReadString(50314))

                    BindCourses()
                    CourseNameComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(12393)).Rows(i).Item(StringTable.ReadString(50276))

                    BindSubjects()
                    SubjectNameComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(12393)).Rows(i).Item(StringTable.ReadString(69519))

                    BindLessons()
                    LessonComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(12393)).Rows(i).Item(StringTable.ReadString(54197))

                    BindQuestionTypes()
                    ' The first question type is always chosen, and the type check further down
                    ' decides whether the fields get filled.
                    QuestionTypeComboBox.SelectedIndex = 0

                    ShowSelectedQuestionGroup()

                    Exit For

                End If
            Next
            'Filling the Interface
            If UniversityNameComboBox.SelectedIndex >= 0 And CourseNameComboBox.SelectedIndex >= 0 And SubjectNameComboBox.SelectedIndex >= 0 And LessonComboBox.SelectedIndex >= 0 And QuestionTypeComboBox.SelectedIndex >= 0 Then
                If (QuestionTypeComboBox.Text.Trim = StringTable.ReadString(73811)) Then

                    Database.EnableControl(MultipleChoiceQuestionTextBox)
                    Database.EnableControl(AnswerATextBox)
                    Database.EnableControl(AnswerBTextBox)
                    Database.EnableControl(AnswerCTextBox)
                    Database.EnableControl(AnswerDTextBox)
                    Database.EnableControl(ExplanationTextBox)

                    ' Enabled but read-only, the boxes show the stored text while blocking edits
                    ' until editing is started.
                    MultipleChoiceQuestionTextBox.ReadOnly = True
                    AnswerATextBox.ReadOnly = True
                    AnswerBTextBox.ReadOnly = True
                    AnswerCTextBox.ReadOnly = True
                    AnswerDTextBox.ReadOnly = True
                    ExplanationTextBox.ReadOnly = True

                    Database.DisableControl(MultipleChoiceAnswerComboBox)
                    Database.DisableControl(MultipleChoiceDifficultyComboBox)

                    'Populating all the questions textboxes here

                    MultipleChoiceQuestionTextBox.Text = Nothing
                    AnswerATextBox.Text = Nothing
                    AnswerBTextBox.Text = Nothing
                    AnswerCTextBox.Text = Nothing
                    AnswerDTextBox.Text = Nothing
                    ExplanationTextBox.Text = Nothing


                    ' The ID comes back from the row, so later actions use the stored value rather
                    ' than the typed search text.
                    _questionBank.propQuestionID = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54841))

                    MultipleChoiceQuestionTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(46431)).ToString.Trim
                    AnswerATextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(53924)).ToString.Trim
                    AnswerBTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(53974)).ToString.Trim
                    AnswerCTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54024)).ToString.Trim
                    AnswerDTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54074)).ToString.Trim
                    ExplanationTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54151)).ToString.Trim

                    MultipleChoiceAnswerComboBox.SelectedItem = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54124)).ToString.Trim

                    'Showing the interface 
                    BindDifficultyLevels()
                    MultipleChoiceDifficultyComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(51911))

                    ' A value above zero in this column means the first section is used. The exam
                    ' list is then bound before that value is selected; zero or less just clears
                    ' the checkbox.
                    If Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54214)) > 0 Then
                        FirstSectionEnabledCheckBox.Checked = True
                        BindUniversityExams()
                        FirstSectionLevelComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54214))
                    Else
                        FirstSectionEnabledCheckBox.Checked = False
                    End If

                    ModuleComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(46448))
                    CategoryComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(53939))
                    LevelComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(53989))
                    StatusComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54039))
                    ChoicesFontSizeComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54089))
                    HintFontSizeComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18552)).Rows(0).Item(StringTable.ReadString(54164))

                    ' The first-section level stays disabled while viewing. Create is turned off
                    ' because the shown question already exists, and Edit gets focus as the likely
                    ' next step.
                    Database.DisableControl(FirstSectionLevelComboBox)
                    AddButton.Enabled = True
                    CreateButton.Enabled = False
                    EditButton.Enabled = True
                    DeleteButton.Enabled = True
                    EditButton.Focus()
                End If
            Else
                ' This warning appears when the lesson chain could not be fully rebuilt.
                MsgBox(StringTable.ReadString(109754), MsgBoxStyle.Exclamation, Database.DialogTitle)
            End If
        Else
            ' This warning appears when the lookup returned no row for the entered ID.
            MsgBox(StringTable.ReadString(109857), MsgBoxStyle.Exclamation, Database.DialogTitle)
        End If

    End Sub

    'this part of the code is used to select a question when click on the 
    Private Sub QuestionsGridCellClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles QuestionsGrid.CellClick
        ' Header clicks report a RowIndex of -1, so the search box is cleared instead of reading a
        ' cell.
        If e.RowIndex >= 0 Then
            ' The clicked row's ID is copied into the search box, so a later LoadQuestionById call
            ' loads that question.
            SearchIdTextBox.Text = QuestionsGrid.Item(StringTable.ReadString(107809), e.RowIndex).Value
        Else
            SearchIdTextBox.Text = ""
        End If

    End Sub
End Class
