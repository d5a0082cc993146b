' Displays one stored question at a time, read-only, from in-memory tables held in
' Database.DataSet. The entry in QuestionTypeComboBox picks one of five tables and the group of
' controls that shows that table's columns. The form field _currentIndex picks the row. It is
' clamped into range before it is used, and the clamped value is written back so later calls start
' from it. Each branch fills its controls from the row, stores the row's ID in
' _questionBank.propQuestionID and sets Add, Edit and Delete on and Create off. Table names,
' column names and messages are all looked up by number through StringTable.ReadString.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports C1.Win.C1Chart
Imports iAnywhere.Data.SQLAnywhere
Imports System.Management
Imports C1.Win.C1Ribbon
Imports App

Partial Public Class QuestionBankCreationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the question at _currentIndex for the selected question type, but only when all five
    ''' filter combo boxes have a selection. If the type text matches none of the five compared
    ''' strings, nothing is shown and no message appears. If the chosen table has no rows, the
    ''' exclamation message is shown and the controls are left as they were.
    ''' </summary>
    Private Sub ValidateAndLoadNextQuestion()
        ' The plain And operator evaluates all five SelectedIndex checks even after one fails. A
        ' SelectedIndex of -1 on any box sends control to the warning in the Else branch.
        If UniversityNameComboBox.SelectedIndex >= 0 And CourseNameComboBox.SelectedIndex >= 0 And SubjectNameComboBox.SelectedIndex >= 0 And LessonComboBox.SelectedIndex >= 0 And QuestionTypeComboBox.SelectedIndex >= 0 Then
            If QuestionTypeComboBox.Text.Trim = StringTable.ReadString(73811) Then
                ' The index is normalised before any row is read. -111 moves to the last row, any
                ' other negative value goes to 0, and a value past the end goes to the last row.
                ' With 5 rows, -111 gives 4, -3 gives 0 and 7 gives 4. With 0 rows, -111 gives -1,
                ' but the Rows.Count check below stops the read, and the next call turns -1 into
                ' 0.
                If _currentIndex = -111 Then
                    _currentIndex = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows.Count - 1
                ElseIf _currentIndex < 0 Then
                    _currentIndex = 0
                ElseIf _currentIndex > Database.DataSet.Tables(StringTable.ReadString(18354)).Rows.Count - 1 Then
                    _currentIndex = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows.Count - 1
                End If
                ' This guard is needed because the clamping above can leave the index at -1 or 0
                ' on an empty table, and Rows(-1) or Rows(0) would throw there.
                If Database.DataSet.Tables(StringTable.ReadString(18354)).Rows.Count > 0 Then
                    ' The text boxes are enabled and then made ReadOnly, so their content can be
                    ' read and selected but not typed over. The answer and difficulty combo boxes
                    ' are disabled outright.
                    Database.EnableControl(MultipleChoiceQuestionTextBox)
                    Database.EnableControl(AnswerATextBox)
                    Database.EnableControl(AnswerBTextBox)
                    Database.EnableControl(AnswerCTextBox)
                    Database.EnableControl(AnswerDTextBox)
                    Database.EnableControl(ExplanationTextBox)
                    MultipleChoiceQuestionTextBox.ReadOnly = True
                    AnswerATextBox.ReadOnly = True
                    AnswerBTextBox.ReadOnly = True
                    AnswerCTextBox.ReadOnly = True
                    AnswerDTextBox.ReadOnly = True
                    ExplanationTextBox.ReadOnly = True
                    Database.DisableControl(MultipleChoiceAnswerComboBox)
                    Database.DisableControl(MultipleChoiceDifficultyComboBox)
                    ' The fields are blanked before they are refilled. Columns read below with
                    ' ToString turn DBNull into an empty string, so a null column shows as an
                    ' empty box rather than raising an error.
                    MultipleChoiceQuestionTextBox.Text = Nothing
                    AnswerATextBox.Text = Nothing
                    AnswerBTextBox.Text = Nothing
                    AnswerCTextBox.Text = Nothing
                    AnswerDTextBox.Text = Nothing
                    ExplanationTextBox.Text = Nothing
                    ' The record number is one-based for display. Index 0 shows as 1, and index 4
                    ' in a 5-row table shows as 5.
                    RecordNumberTextBox.Text = CStr(_currentIndex + 1)
                    ' The ID column must hold a value that CInt can convert. A DBNull there raises
                    ' InvalidCastException before any text is filled in.
                    _questionBank.propQuestionID = CInt(Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(54841)))
                    MultipleChoiceQuestionTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(46431)).ToString.Trim
                    AnswerATextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(53924)).ToString.Trim
                    AnswerBTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(53974)).ToString.Trim
                    AnswerCTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(54024)).ToString.Trim
                    AnswerDTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(54074)).ToString.Trim
                    ExplanationTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(54151)).ToString.Trim
                    ' SelectedItem is matched against the items already in the answer combo box.
                    ' If the trimmed stored text matches no item, the assignment does not select
                    ' anything.
                    MultipleChoiceAnswerComboBox.SelectedItem = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(54124)).ToString.Trim
                    ' The difficulty value is assigned only after this call runs, so it is matched
                    ' against whatever list the call leaves bound to the combo box.
                    Call BindDifficultyLevels()
                    MultipleChoiceDifficultyComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(51911))
                    ' These SelectedValue assignments take the raw column object without trimming.
                    ' They select an entry only when it equals a value in the combo box's bound
                    ' value member.
                    ModuleComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(46448))
                    CategoryComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(53939))
                    LevelComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(53989))
                    StatusComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(54039))
                    ChoicesFontSizeComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(54089))
                    HintFontSizeComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(18354)).Rows(_currentIndex)(StringTable.ReadString(54164))
                    ' These are the button states for viewing an existing record. Create stays off
                    ' until Add is used, while Edit and Delete act on the row just shown.
                    AddButton.Enabled = True
                    CreateButton.Enabled = False
                    EditButton.Enabled = True
                    DeleteButton.Enabled = True
                    ' Focus goes to MoveNextButton so that pressing Enter repeatedly steps through
                    ' the records.
                    MoveNextButton.Focus()
                Else
                    ' This runs when the multiple-choice table is empty. The returned value is not
                    ' used afterwards.
                    Dim msgRslt = MsgBox(StringTable.ReadString(61462), MsgBoxStyle.Exclamation, Database.DialogTitle)
                End If
            ElseIf QuestionTypeComboBox.Text.Trim = StringTable.ReadString(73842) Then
                ' This branch uses the same clamping rules as the multiple-choice branch, applied
                ' to the true/false table.
                If _currentIndex = -111 Then
                    _currentIndex = Database.DataSet.Tables(StringTable.ReadString(23111)).Rows.Count - 1
                ElseIf _currentIndex < 0 Then
                    _currentIndex = 0
                ElseIf _currentIndex > Database.DataSet.Tables(StringTable.ReadString(23111)).Rows.Count - 1 Then
                    _currentIndex = Database.DataSet.Tables(StringTable.ReadString(23111)).Rows.Count - 1
                End If
                If Database.DataSet.Tables(StringTable.ReadString(23111)).Rows.Count > 0 Then
                    Database.EnableControl(SecondSectionQuestionTextBox)
                    Database.EnableControl(TrueFalseRemarkTextBox)
                    SecondSectionQuestionTextBox.ReadOnly = True
                    TrueFalseRemarkTextBox.ReadOnly = True
                    ' Only the question and remark are shown as read-only text. The answer and
                    ' difficulty selectors are disabled.
                    Database.DisableControl(TrueFalseAnswerComboBox)
                    Database.DisableControl(TrueFalseDifficultyComboBox)
                    SecondSectionQuestionTextBox.Text = Nothing
                    TrueFalseRemarkTextBox.Text = Nothing
                    RecordNumberTextBox.Text = CStr(_currentIndex + 1)
                    ' The row's ID is stored the same way in all five branches, so
                    ' _questionBank.propQuestionID always belongs to the row that was displayed
                    ' last.
                    _questionBank.propQuestionID = CInt(Database.DataSet.Tables(StringTable.ReadString(23111)).Rows(_currentIndex)(StringTable.ReadString(54841)))
                    SecondSectionQuestionTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(23111)).Rows(_currentIndex)(StringTable.ReadString(46431)).ToString.Trim
                    TrueFalseRemarkTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(23111)).Rows(_currentIndex)(StringTable.ReadString(54151)).ToString.Trim
                    ' The stored answer, once trimmed, is compared to a single looked-up string. A
                    ' match selects item 0. Any other value, including an empty or null column,
                    ' selects item 1.
                    If Database.DataSet.Tables(StringTable.ReadString(23111)).Rows(_currentIndex)(StringTable.ReadString(72991)).ToString.Trim = StringTable.ReadString(107927) Then
                        TrueFalseAnswerComboBox.SelectedIndex = 0
                    Else
                        TrueFalseAnswerComboBox.SelectedIndex = 1
                    End If
                    ' The true/false difficulty list is bound before its SelectedValue is set,
                    ' following the same order as the other branches.
                    Call BindTrueFalseDifficultyLevels()
                    TrueFalseDifficultyComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23111)).Rows(_currentIndex)(StringTable.ReadString(51911))
                    TrueFalseModuleComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23111)).Rows(_currentIndex)(StringTable.ReadString(46448))
                    ' Only the module and font size are restored here. The true/false group has no
                    ' category, level or status selectors to fill.
                    TrueFalseFontSizeComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23111)).Rows(_currentIndex)(StringTable.ReadString(54164))
                    AddButton.Enabled = True
                    CreateButton.Enabled = False
                    EditButton.Enabled = True
                    DeleteButton.Enabled = True
                    MoveNextButton.Focus()
                Else
                    Dim msgRslt = MsgBox(StringTable.ReadString(61462), MsgBoxStyle.Exclamation, Database.DialogTitle)
                End If
            ElseIf QuestionTypeComboBox.Text.Trim = StringTable.ReadString(107933) Then
                ' This branch clamps the index for the fill-in-the-blanks table. Its rows supply a
                ' question, an answer and a hint.
                If _currentIndex = -111 Then
                    _currentIndex = Database.DataSet.Tables(StringTable.ReadString(23297)).Rows.Count - 1
                ElseIf _currentIndex < 0 Then
                    _currentIndex = 0
                ElseIf _currentIndex > Database.DataSet.Tables(StringTable.ReadString(23297)).Rows.Count - 1 Then
                    _currentIndex = Database.DataSet.Tables(StringTable.ReadString(23297)).Rows.Count - 1
                End If
                If Database.DataSet.Tables(StringTable.ReadString(23297)).Rows.Count > 0 Then
                    Database.EnableControl(FourthSectionQuestionTextBox)
                    Database.EnableControl(FourthSectionAnswerTextBox)
                    Database.EnableControl(FourthSectionHintTextBox)
                    FourthSectionQuestionTextBox.ReadOnly = True
                    FourthSectionAnswerTextBox.ReadOnly = True
                    FourthSectionHintTextBox.ReadOnly = True
                    ' Only the difficulty combo box is disabled here. The module, type and font
                    ' size combo boxes keep their current enabled state and simply receive values.
                    Database.DisableControl(FillInTheBlanksDifficultyComboBox)
                    FourthSectionQuestionTextBox.Text = Nothing
                    FourthSectionAnswerTextBox.Text = Nothing
                    FourthSectionHintTextBox.Text = Nothing
                    RecordNumberTextBox.Text = CStr(_currentIndex + 1)
                    _questionBank.propQuestionID = CInt(Database.DataSet.Tables(StringTable.ReadString(23297)).Rows(_currentIndex)(StringTable.ReadString(54841)))
                    FourthSectionQuestionTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(23297)).Rows(_currentIndex)(StringTable.ReadString(46431)).ToString.Trim
                    ' The answer here comes from the same column number that the true/false branch
                    ' compares against, but it is shown as free text instead of being turned into
                    ' a combo box index.
                    FourthSectionAnswerTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(23297)).Rows(_currentIndex)(StringTable.ReadString(72991)).ToString.Trim
                    FourthSectionHintTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(23297)).Rows(_currentIndex)(StringTable.ReadString(54151)).ToString.Trim
                    ' Binding the difficulty list comes before selecting its value, so the stored
                    ' difficulty is looked up in the newly bound list.
                    Call BindFillInTheBlanksDifficultyLevels()
                    FillInTheBlanksDifficultyComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23297)).Rows(_currentIndex)(StringTable.ReadString(51911))
                    FillInTheBlanksModuleComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23297)).Rows(_currentIndex)(StringTable.ReadString(46448))
                    ' The type column is shared with the matching and descriptive branches. In
                    ' each of them it fills that group's own type combo box.
                    FillInTheBlanksTypeComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23297)).Rows(_currentIndex)(StringTable.ReadString(109461))
                    FillInTheBlanksFontSizeComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23297)).Rows(_currentIndex)(StringTable.ReadString(54164))
                    AddButton.Enabled = True
                    CreateButton.Enabled = False
                    EditButton.Enabled = True
                    DeleteButton.Enabled = True
                    MoveNextButton.Focus()
                Else
                    Dim msgRslt = MsgBox(StringTable.ReadString(61462), MsgBoxStyle.Exclamation, Database.DialogTitle)
                End If
            ElseIf QuestionTypeComboBox.Text.Trim = StringTable.ReadString(73863) Then
                ' The same clamping is applied again, this time to the matching-column table.
                If _currentIndex = -111 Then
                    _currentIndex = Database.DataSet.Tables(StringTable.ReadString(23495)).Rows.Count - 1
                ElseIf _currentIndex < 0 Then
                    _currentIndex = 0
                ElseIf _currentIndex > Database.DataSet.Tables(StringTable.ReadString(23495)).Rows.Count - 1 Then
                    _currentIndex = Database.DataSet.Tables(StringTable.ReadString(23495)).Rows.Count - 1
                End If
                If Database.DataSet.Tables(StringTable.ReadString(23495)).Rows.Count > 0 Then
                    Database.EnableControl(MatchingColumnQuestionTextBox)
                    Database.EnableControl(MatchingColumnAnswerTextBox)
                    Database.EnableControl(MatchingColumnRemarkTextBox)
                    MatchingColumnQuestionTextBox.ReadOnly = True
                    MatchingColumnAnswerTextBox.ReadOnly = True
                    MatchingColumnRemarkTextBox.ReadOnly = True
                    ' The difficulty combo box is disabled while the three text boxes are enabled
                    ' and read-only, the same split used in the other branches.
                    Database.DisableControl(MatchingColumnDifficultyComboBox)
                    MatchingColumnQuestionTextBox.Text = Nothing
                    MatchingColumnAnswerTextBox.Text = Nothing
                    MatchingColumnRemarkTextBox.Text = Nothing
                    RecordNumberTextBox.Text = CStr(_currentIndex + 1)
                    _questionBank.propQuestionID = CInt(Database.DataSet.Tables(StringTable.ReadString(23495)).Rows(_currentIndex)(StringTable.ReadString(54841)))
                    MatchingColumnQuestionTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(23495)).Rows(_currentIndex)(StringTable.ReadString(46431)).ToString.Trim
                    MatchingColumnAnswerTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(23495)).Rows(_currentIndex)(StringTable.ReadString(72991)).ToString.Trim
                    MatchingColumnRemarkTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(23495)).Rows(_currentIndex)(StringTable.ReadString(54151)).ToString.Trim
                    ' The matching-column difficulty list is rebound each time a record is shown,
                    ' before its value is selected.
                    Call BindMatchingColumnDifficultyLevels()
                    MatchingColumnDifficultyComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23495)).Rows(_currentIndex)(StringTable.ReadString(51911))
                    MatchingModuleComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23495)).Rows(_currentIndex)(StringTable.ReadString(46448))
                    ' MatchingColumnsTypeComboBox receives the type column, and
                    ' MatchingFontSizeComboBox receives the font size column.
                    MatchingColumnsTypeComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23495)).Rows(_currentIndex)(StringTable.ReadString(109461))
                    MatchingFontSizeComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(23495)).Rows(_currentIndex)(StringTable.ReadString(54164))
                    AddButton.Enabled = True
                    CreateButton.Enabled = False
                    EditButton.Enabled = True
                    DeleteButton.Enabled = True
                    MoveNextButton.Focus()
                Else
                    Dim msgRslt = MsgBox(StringTable.ReadString(61462), MsgBoxStyle.Exclamation, Database.DialogTitle)
                End If
            ElseIf QuestionTypeComboBox.Text.Trim = StringTable.ReadString(73929) Then
                ' The descriptive table is normalised with the same rules, so it accepts the same
                ' -111 and out-of-range inputs as the other four branches.
                If _currentIndex = -111 Then
                    _currentIndex = Database.DataSet.Tables(StringTable.ReadString(24070)).Rows.Count - 1
                ElseIf _currentIndex < 0 Then
                    _currentIndex = 0
                ElseIf _currentIndex > Database.DataSet.Tables(StringTable.ReadString(24070)).Rows.Count - 1 Then
                    _currentIndex = Database.DataSet.Tables(StringTable.ReadString(24070)).Rows.Count - 1
                End If
                If Database.DataSet.Tables(StringTable.ReadString(24070)).Rows.Count > 0 Then
                    ' Only two text boxes belong to this group. Both are enabled, made read-only
                    ' and cleared before the row is read.
                    Database.EnableControl(FifthSectionQuestionTextBox)
                    Database.EnableControl(FifthSectionAnswerTextBox)
                    FifthSectionQuestionTextBox.ReadOnly = True
                    FifthSectionAnswerTextBox.ReadOnly = True
                    Database.DisableControl(DescriptiveTypeDifficultyComboBox)
                    FifthSectionQuestionTextBox.Text = Nothing
                    FifthSectionAnswerTextBox.Text = Nothing
                    RecordNumberTextBox.Text = CStr(_currentIndex + 1)
                    _questionBank.propQuestionID = CInt(Database.DataSet.Tables(StringTable.ReadString(24070)).Rows(_currentIndex)(StringTable.ReadString(54841)))
                    ' Only the question text is copied from the row in this branch.
                    FifthSectionQuestionTextBox.Text = Database.DataSet.Tables(StringTable.ReadString(24070)).Rows(_currentIndex)(StringTable.ReadString(46431)).ToString.Trim
                    Call BindDescriptiveTypeDifficultyLevels()
                    DescriptiveTypeDifficultyComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(24070)).Rows(_currentIndex)(StringTable.ReadString(51911))
                    DescriptiveModuleComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(24070)).Rows(_currentIndex)(StringTable.ReadString(46448))
                    ' The answer type is restored through the shared type column. This group has
                    ' no font size combo box to fill.
                    DescriptiveAnswerTypeComboBox.SelectedValue = Database.DataSet.Tables(StringTable.ReadString(24070)).Rows(_currentIndex)(StringTable.ReadString(109461))
                    ' The button states and focus match the other branches, so the form behaves
                    ' the same way whichever question type is showing.
                    AddButton.Enabled = True
                    CreateButton.Enabled = False
                    EditButton.Enabled = True
                    DeleteButton.Enabled = True
                    MoveNextButton.Focus()
                Else
                    ' The message is the same one used by the other branches for an empty table.
                    ' Unlike them, its result is not stored.
                    MsgBox(StringTable.ReadString(61462), MsgBoxStyle.Exclamation, Database.DialogTitle)
                End If
            End If

        Else
            ' The warning covers every missing filter at once, and focus returns to
            ' UniversityNameComboBox, the first one checked.
            Dim msgRslt = MsgBox(StringTable.ReadString(108083), MsgBoxStyle.Exclamation, Database.DialogTitle)
            ' Focus returns to the first filter after the warning, so the user can begin choosing
            ' the filters again from the top.
            UniversityNameComboBox.Focus()
        End If

    End Sub

End Class
