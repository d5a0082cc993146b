' Handles the Create button of the question bank form. It checks the entered question for the
' chosen question type, then saves it through _questionBank and resets that section for the next
' entry. Validation is picked by the trimmed text of QuestionTypeComboBox, compared against
' StringTable strings. The save step is picked separately by the form's Tag, which selects one of
' five insert calls or five update calls. Each failed check shows a message, focuses the empty
' control and leaves the sub before anything is saved. After a successful save the section's
' inputs are cleared and disabled, and only AddButton stays enabled, so the next question starts
' from Add.
Imports MySql.Data.MySqlClient
Imports iAnywhere.Data.SQLAnywhere
Imports C1.Win.C1Input
Imports System.Math
Imports App

Partial Public Class QuestionBankCreationForm
    Inherits System.Windows.Forms.Form

    'Validates the entered question and adds it to or updates it in the question bank.
    Private Sub CreateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreateButton.Click

        ''VALIDATIONS
        'validate the combo box selections
        If UniversityNameComboBox.SelectedIndex >= 0 And CourseNameComboBox.SelectedIndex >= 0 And SubjectNameComboBox.SelectedIndex >= 0 And LessonComboBox.SelectedIndex >= 0 And QuestionTypeComboBox.SelectedIndex >= 0 Then

            ' Each question type has its own If block, not an ElseIf chain, and each compares the
            ' trimmed type text to a table string. If the text matches none of the five strings,
            ' no field checks run, and execution still falls through to the save section below.
            If QuestionTypeComboBox.Text.Trim = StringTable.ReadString(73811) Then
                'validate that the keyword is not empty.
                If MultipleChoiceQuestionTextBox.Text.Trim.Length = 0 Then
                    ' This first check is on the question text box itself. Every check below
                    ' follows the same pattern: it shows its own message, puts focus on the empty
                    ' control so the user can type straight into it, and exits so that later
                    ' checks, CopyEntryToQuestionBank and the save never run.
                    MsgBox(StringTable.ReadString(108413), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    MultipleChoiceQuestionTextBox.Focus()
                    Exit Sub
                End If
                'validate that the answer is not empty.
                If AnswerATextBox.Text.Trim.Length = 0 Then
                    ' The four answer boxes are checked in order A to D. For example, with A
                    ' filled and B empty, B's message is the one shown and focus lands on
                    ' AnswerBTextBox.
                    MsgBox(StringTable.ReadString(108480), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    AnswerATextBox.Focus()
                    Exit Sub
                End If
                'validate that the question is not empty.
                If AnswerBTextBox.Text.Trim.Length = 0 Then
                    MsgBox(StringTable.ReadString(108545), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    AnswerBTextBox.Focus()
                    Exit Sub
                End If
                'validate that the hint is not empty.
                If AnswerCTextBox.Text.Trim.Length = 0 Then
                    MsgBox(StringTable.ReadString(108610), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    AnswerCTextBox.Focus()
                    Exit Sub
                End If
                'validate that the choices are not empty.
                If AnswerDTextBox.Text.Trim.Length = 0 Then
                    MsgBox(StringTable.ReadString(108675), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    AnswerDTextBox.Focus()
                    Exit Sub
                End If
                'validate that a difficulty has been selected.
                If MultipleChoiceAnswerComboBox.SelectedIndex < 0 Then
                    ' SelectedIndex -1 means no item is chosen in MultipleChoiceAnswerComboBox.
                    ' That is also the value the save section gives it after a successful save, so
                    ' every new entry must pick again.
                    MsgBox(StringTable.ReadString(108740), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    MultipleChoiceAnswerComboBox.Focus()
                    Exit Sub
                End If
                'validate that an answer has been selected.
                If MultipleChoiceDifficultyComboBox.SelectedIndex < 0 Then
                    ' Message 108821 is reused by every question type for an unselected difficulty
                    ' combo.
                    MsgBox(StringTable.ReadString(108821), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    MultipleChoiceDifficultyComboBox.Focus()
                    Exit Sub
                End If

                ' Reached only when all seven multiple-choice checks pass. CopyEntryToQuestionBank
                ' always runs before the Tag-driven insert or update in the save section, and the
                ' other four types keep that same order.
                CopyEntryToQuestionBank()
            End If


            ' This block validates the true/false controls. TrueFalseRemarkTextBox is not checked,
            ' so it may be left empty.
            If QuestionTypeComboBox.Text.Trim = StringTable.ReadString(73842) Then
                'validate that the question is not empty.
                If SecondSectionQuestionTextBox.Text.Trim.Length = 0 Then
                    MsgBox(StringTable.ReadString(108413), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    SecondSectionQuestionTextBox.Focus()
                    Exit Sub
                End If
                ' This section requires a selection in its answer combo, with its own message
                ' 108906. The fill-in and matching sections check an answer text box instead.
                If TrueFalseAnswerComboBox.SelectedIndex < 0 Then
                    MsgBox(StringTable.ReadString(108906), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    TrueFalseAnswerComboBox.Focus()
                    Exit Sub
                End If
                If TrueFalseDifficultyComboBox.SelectedIndex < 0 Then
                    MsgBox(StringTable.ReadString(108821), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    TrueFalseDifficultyComboBox.Focus()
                    Exit Sub
                End If

                CopyEntryToQuestionBank()
            End If

            ' This block validates the fill-in-the-blanks fields. FourthSectionHintTextBox is not
            ' checked and may stay empty.
            If QuestionTypeComboBox.Text.Trim = StringTable.ReadString(107933) Then
                'validate that the question is not empty.
                If FourthSectionQuestionTextBox.Text.Trim.Length = 0 Then
                    MsgBox(StringTable.ReadString(108413), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    FourthSectionQuestionTextBox.Focus()
                    Exit Sub
                End If
                'validate that the answer is not empty.
                If FourthSectionAnswerTextBox.Text.Trim.Length = 0 Then
                    ' Message 108971 is shared with the matching-column answer check below.
                    MsgBox(StringTable.ReadString(108971), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    FourthSectionAnswerTextBox.Focus()
                    Exit Sub
                End If
                If FillInTheBlanksDifficultyComboBox.SelectedIndex < 0 Then
                    MsgBox(StringTable.ReadString(108821), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    FillInTheBlanksDifficultyComboBox.Focus()
                    Exit Sub
                End If

                CopyEntryToQuestionBank()
            End If

            ' Matching-column block: the question text, the answer text and a difficulty are
            ' required. MatchingColumnRemarkTextBox is not checked.
            If QuestionTypeComboBox.Text.Trim = StringTable.ReadString(73863) Then
                If MatchingColumnQuestionTextBox.Text.Trim.Length = 0 Then
                    MsgBox(StringTable.ReadString(108413), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    MatchingColumnQuestionTextBox.Focus()
                    Exit Sub
                End If
                If MatchingColumnAnswerTextBox.Text.Trim.Length = 0 Then
                    MsgBox(StringTable.ReadString(108971), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    MatchingColumnAnswerTextBox.Focus()
                    Exit Sub
                End If
                If MatchingColumnDifficultyComboBox.SelectedIndex < 0 Then
                    MsgBox(StringTable.ReadString(108821), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    MatchingColumnDifficultyComboBox.Focus()
                    Exit Sub
                End If

                CopyEntryToQuestionBank()
            End If


            ' The descriptive block requires only the question text and a difficulty.
            ' FifthSectionAnswerTextBox is not validated, though the save section clears it.
            If QuestionTypeComboBox.Text.Trim = StringTable.ReadString(73929) Then
                'validate that the question is not empty.
                If FifthSectionQuestionTextBox.Text.Trim.Length = 0 Then
                    MsgBox(StringTable.ReadString(108413), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    FifthSectionQuestionTextBox.Focus()
                    Exit Sub
                End If

                If DescriptiveTypeDifficultyComboBox.SelectedIndex < 0 Then
                    MsgBox(StringTable.ReadString(108821), MsgBoxStyle.Exclamation, Database.DialogTitle)
                    DescriptiveTypeDifficultyComboBox.Focus()
                    Exit Sub
                End If

                CopyEntryToQuestionBank()
            End If

        Else
            ' One message covers all five selections. Focus goes to UniversityNameComboBox whichever of
            ' them is missing.
            MsgBox(StringTable.ReadString(108083), MsgBoxStyle.Exclamation, Database.DialogTitle)
            ' The five selections are joined with And, not AndAlso, so all five SelectedIndex
            ' values are read. If any one of them is -1, this branch runs, and Exit Sub keeps both
            ' the type checks and the save section from running.
            UniversityNameComboBox.Focus()
            Exit Sub
        End If

        '********************************************************ADDITION AND UPDATION OF QUESTIONS*************************************************

        Dim insertInstructions As Boolean = False

        ' The save step is chosen by Me.Tag, not by the question type just validated. Tag is
        ' compared to ten table strings: the first five lead to inserts, the last five to updates.
        ' A Tag that matches none of them ends the sub with nothing saved and no message.
        ' insertInstructions starts False, so the first multiple-choice insert attempt is made
        ' without it.
        If Me.Tag = StringTable.ReadString(108164) Then

            ' A True result means the question was stored and leads to the reset below. False
            ' leads to the Yes/No prompt in the Else branch instead of an error message.
            If _questionBank.InsertMultipleChoiceQuestion(insertInstructions) Then
                ' Message 49303 is the success notice for all five insert branches; the update
                ' branches show 49465 instead.
                MsgBox(StringTable.ReadString(49303), MsgBoxStyle.Information, Database.DialogTitle)

                'reinitialize the inputs once the question is added.
                MultipleChoiceQuestionTextBox.Text = Nothing
                AnswerATextBox.Text = Nothing
                AnswerBTextBox.Text = Nothing
                AnswerCTextBox.Text = Nothing
                AnswerDTextBox.Text = Nothing
                ExplanationTextBox.Text = Nothing
                MultipleChoiceAnswerComboBox.SelectedIndex = -1
                MultipleChoiceDifficultyComboBox.SelectedIndex = -1

                ' Fields are cleared before they are disabled, so the section is left both empty
                ' and locked. The combos set to -1 force a fresh choice, which the validation
                ' above then requires.
                Database.DisableControl(MultipleChoiceQuestionTextBox)
                Database.DisableControl(AnswerATextBox)
                Database.DisableControl(AnswerBTextBox)
                Database.DisableControl(AnswerCTextBox)
                Database.DisableControl(AnswerDTextBox)
                Database.DisableControl(ExplanationTextBox)
                Database.DisableControl(MultipleChoiceAnswerComboBox)
                Database.DisableControl(MultipleChoiceDifficultyComboBox)

                ' The section's own checkbox is unchecked and locked together with its level combo
                ' and delete button. Only the insert branches do this; the update branches leave
                ' these controls as they are.
                FirstSectionEnabledCheckBox.Enabled = False
                FirstSectionEnabledCheckBox.Checked = False
                FirstSectionLevelComboBox.Enabled = False
                FirstSectionDeleteButton.Enabled = False

                'enable the add button so that the next question can be added
                AddButton.Enabled = True
                ' With Create, Edit and Delete off and only Add on, the next question can start
                ' only from AddButton, which also receives focus.
                CreateButton.Enabled = False
                EditButton.Enabled = False
                DeleteButton.Enabled = False

                AddButton.Focus()
            Else
                'the question was not added; ask whether it should be added anyway.
                If MsgBox(StringTable.ReadString(109034), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Database.DialogTitle) = MsgBoxResult.Yes Then
                    ' The retry passes True for insertInstructions. DefaultButton2 makes No the
                    ' default, so pressing Enter on the prompt skips the retry and sends focus
                    ' back to the question.
                    insertInstructions = True
                    If _questionBank.InsertMultipleChoiceQuestion(insertInstructions) Then
                        MsgBox(StringTable.ReadString(49303), MsgBoxStyle.Information, Database.DialogTitle)
                        ' The reset after a successful retry is the same, control for control, as
                        ' the reset after a first-try success above.
                        MultipleChoiceQuestionTextBox.Text = Nothing
                        AnswerATextBox.Text = Nothing
                        AnswerBTextBox.Text = Nothing
                        AnswerCTextBox.Text = Nothing
                        AnswerDTextBox.Text = Nothing
                        ExplanationTextBox.Text = Nothing
                        MultipleChoiceAnswerComboBox.SelectedIndex = -1
                        MultipleChoiceDifficultyComboBox.SelectedIndex = -1

                        Database.DisableControl(MultipleChoiceQuestionTextBox)
                        Database.DisableControl(AnswerATextBox)
                        Database.DisableControl(AnswerBTextBox)
                        Database.DisableControl(AnswerCTextBox)
                        Database.DisableControl(AnswerDTextBox)
                        Database.DisableControl(ExplanationTextBox)
                        Database.DisableControl(MultipleChoiceAnswerComboBox)
                        Database.DisableControl(MultipleChoiceDifficultyComboBox)

                        FirstSectionEnabledCheckBox.Enabled = False
                        FirstSectionEnabledCheckBox.Checked = False
                        FirstSectionLevelComboBox.Enabled = False
                        FirstSectionDeleteButton.Enabled = False

                        'enable the add button so that the next question can be added
                        AddButton.Enabled = True
                        CreateButton.Enabled = False
                        EditButton.Enabled = False
                        DeleteButton.Enabled = False

                        AddButton.Focus()
                    Else
                        ' The retry also failed. No further message is shown, the entered values
                        ' stay in place, and focus returns to the question so it can be edited.
                        MultipleChoiceQuestionTextBox.Focus()
                    End If
                Else
                    ' The user declined the retry, so nothing is saved and the entries are kept
                    ' for editing.
                    MultipleChoiceQuestionTextBox.Focus()
                End If
            End If
        ElseIf Me.Tag = StringTable.ReadString(108215) Then
            ' Unlike the multiple-choice branch, this and the other insert calls take no argument
            ' and offer no retry. A False result shows message 109125 and keeps the entered
            ' values.
            If _questionBank.InsertTrueFalseQuestion() Then
                MsgBox(StringTable.ReadString(49303), MsgBoxStyle.Information, Database.DialogTitle)
                SecondSectionQuestionTextBox.Text = Nothing
                TrueFalseRemarkTextBox.Text = Nothing
                TrueFalseAnswerComboBox.SelectedIndex = -1
                TrueFalseDifficultyComboBox.SelectedIndex = -1

                Database.DisableControl(SecondSectionQuestionTextBox)
                Database.DisableControl(TrueFalseRemarkTextBox)
                Database.DisableControl(TrueFalseAnswerComboBox)
                Database.DisableControl(TrueFalseDifficultyComboBox)

                ' SecondSectionSubjectComboBox is disabled in the same step where the
                ' multiple-choice branch disables its level combo, together with the section
                ' checkbox and delete button.
                SecondSectionEnabledCheckBox.Enabled = False
                SecondSectionEnabledCheckBox.Checked = False
                SecondSectionSubjectComboBox.Enabled = False
                SecondSectionDeleteButton.Enabled = False

                'enable the add button so that the next question can be added
                AddButton.Enabled = True
                CreateButton.Enabled = False
                EditButton.Enabled = False
                DeleteButton.Enabled = False

                AddButton.Focus()
            Else
                ' Message 109125 is the failure notice for every insert and update branch except
                ' the first multiple-choice attempt, which prompts instead.
                MsgBox(StringTable.ReadString(109125), MsgBoxStyle.Exclamation, Database.DialogTitle)
                SecondSectionQuestionTextBox.Focus()
            End If
        ElseIf Me.Tag = StringTable.ReadString(108256) Then
            ' On success the hint box is cleared and disabled along with the required fields, even
            ' though validation never required it.
            If _questionBank.InsertFillInTheBlanksQuestion() Then
                MsgBox(StringTable.ReadString(49303), MsgBoxStyle.Information, Database.DialogTitle)
                FourthSectionQuestionTextBox.Text = Nothing
                FourthSectionAnswerTextBox.Text = Nothing
                FourthSectionHintTextBox.Text = Nothing
                FillInTheBlanksDifficultyComboBox.SelectedIndex = -1

                Database.DisableControl(FourthSectionQuestionTextBox)
                Database.DisableControl(FourthSectionAnswerTextBox)
                Database.DisableControl(FourthSectionHintTextBox)
                Database.DisableControl(FillInTheBlanksDifficultyComboBox)

                ' FourthSectionEnabledCheckBox is unchecked and locked with
                ' FourthSectionLevelComboBox and FourthSectionDeleteButton, matching the reset
                ' done in the multiple-choice insert.
                FourthSectionEnabledCheckBox.Enabled = False
                FourthSectionEnabledCheckBox.Checked = False
                FourthSectionLevelComboBox.Enabled = False
                FourthSectionDeleteButton.Enabled = False

                'enable the add button so that the next question can be added
                AddButton.Enabled = True
                CreateButton.Enabled = False
                EditButton.Enabled = False
                DeleteButton.Enabled = False

                AddButton.Focus()
            Else
                MsgBox(StringTable.ReadString(109125), MsgBoxStyle.Exclamation, Database.DialogTitle)
                FourthSectionQuestionTextBox.Focus()
            End If
        ElseIf Me.Tag = StringTable.ReadString(108309) Then

            ' On success this branch resets MatchingColumnSelectedInExamCheckBox,
            ' MatchingColumnUniversityExamComboBox and ThirdSectionDeleteButton. These sit where
            ' the other insert branches reset their section checkbox, combo and delete button.
            If _questionBank.InsertMatchingColumnsQuestion() Then
                MsgBox(StringTable.ReadString(49303), MsgBoxStyle.Information, Database.DialogTitle)
                MatchingColumnQuestionTextBox.Text = Nothing
                MatchingColumnAnswerTextBox.Text = Nothing
                MatchingColumnRemarkTextBox.Text = Nothing
                MatchingColumnDifficultyComboBox.SelectedIndex = -1

                Database.DisableControl(MatchingColumnQuestionTextBox)
                Database.DisableControl(MatchingColumnAnswerTextBox)
                Database.DisableControl(MatchingColumnRemarkTextBox)
                Database.DisableControl(MatchingColumnDifficultyComboBox)

                MatchingColumnSelectedInExamCheckBox.Enabled = False
                MatchingColumnSelectedInExamCheckBox.Checked = False
                MatchingColumnUniversityExamComboBox.Enabled = False
                ThirdSectionDeleteButton.Enabled = False

                'enable the add button so that the next question can be added
                AddButton.Enabled = True
                CreateButton.Enabled = False
                EditButton.Enabled = False
                DeleteButton.Enabled = False

                AddButton.Focus()
            Else
                ' A failed matching-column insert leaves every field filled and puts focus back on
                ' its question box.
                MsgBox(StringTable.ReadString(109125), MsgBoxStyle.Exclamation, Database.DialogTitle)
                MatchingColumnQuestionTextBox.Focus()
            End If
        ElseIf Me.Tag = StringTable.ReadString(108360) Then

            ' The descriptive insert clears the answer box along with the question, and resets
            ' difficulty to -1 so the next entry must choose again.
            If _questionBank.InsertDescriptiveTypeQuestion() Then
                MsgBox(StringTable.ReadString(49303), MsgBoxStyle.Information, Database.DialogTitle)
                FifthSectionQuestionTextBox.Text = Nothing
                FifthSectionAnswerTextBox.Text = Nothing
                DescriptiveTypeDifficultyComboBox.SelectedIndex = -1

                Database.DisableControl(FifthSectionQuestionTextBox)
                Database.DisableControl(FifthSectionAnswerTextBox)
                Database.DisableControl(DescriptiveTypeDifficultyComboBox)

                ' DescriptiveCheckBox is unchecked and disabled together with
                ' DescriptiveCountComboBox and FifthSectionDeleteButton.
                DescriptiveCheckBox.Enabled = False
                DescriptiveCheckBox.Checked = False
                DescriptiveCountComboBox.Enabled = False
                FifthSectionDeleteButton.Enabled = False

                'enable the add button so that the next question can be added
                AddButton.Enabled = True
                CreateButton.Enabled = False
                EditButton.Enabled = False
                DeleteButton.Enabled = False

                AddButton.Focus()
            Else
                ' A failed descriptive insert keeps the entry and focuses the question so it can
                ' be corrected before pressing Create again.
                MsgBox(StringTable.ReadString(109125), MsgBoxStyle.Exclamation, Database.DialogTitle)
                FifthSectionQuestionTextBox.Focus()
            End If

        ''Conditions to update questions
        ElseIf Me.Tag = StringTable.ReadString(109202) Then

            ' The update branches start here. They mirror the inserts field by field, but show
            ' 49465 on success and leave the section checkbox, its combo and the section delete
            ' button untouched.
            If _questionBank.UpdateMultipleChoiceQuestion() Then
                MsgBox(StringTable.ReadString(49465), MsgBoxStyle.Information, Database.DialogTitle)

                'reinitialize the inputs once the question is updated.
                MultipleChoiceQuestionTextBox.Text = Nothing
                AnswerATextBox.Text = Nothing
                AnswerBTextBox.Text = Nothing
                AnswerCTextBox.Text = Nothing
                AnswerDTextBox.Text = Nothing
                ExplanationTextBox.Text = Nothing
                MultipleChoiceAnswerComboBox.SelectedIndex = -1
                MultipleChoiceDifficultyComboBox.SelectedIndex = -1

                ' The updated entry is cleared and locked exactly as after an insert, so the
                ' edited question no longer shows on the form.
                Database.DisableControl(MultipleChoiceQuestionTextBox)
                Database.DisableControl(AnswerATextBox)
                Database.DisableControl(AnswerBTextBox)
                Database.DisableControl(AnswerCTextBox)
                Database.DisableControl(AnswerDTextBox)
                Database.DisableControl(ExplanationTextBox)
                Database.DisableControl(MultipleChoiceAnswerComboBox)
                Database.DisableControl(MultipleChoiceDifficultyComboBox)

                'enable the add button so that the next question can be added
                AddButton.Enabled = True
                ' After an update the form also returns to waiting on AddButton, even though the
                ' entry came from editing an existing question.
                CreateButton.Enabled = False
                EditButton.Enabled = False
                DeleteButton.Enabled = False

                AddButton.Focus()
            Else
                MsgBox(StringTable.ReadString(109125), MsgBoxStyle.Exclamation, Database.DialogTitle)
                ' A failed update keeps the edited values in place so they can be corrected
                ' without re-entering them.
                MultipleChoiceQuestionTextBox.Focus()
            End If
        ElseIf Me.Tag = StringTable.ReadString(109255) Then
            ' The true/false update clears the remark box too, even though it was optional during
            ' validation.
            If _questionBank.UpdateTrueFalseQuestion() Then
                MsgBox(StringTable.ReadString(49465), MsgBoxStyle.Information, Database.DialogTitle)
                SecondSectionQuestionTextBox.Text = Nothing
                TrueFalseRemarkTextBox.Text = Nothing
                TrueFalseAnswerComboBox.SelectedIndex = -1
                TrueFalseDifficultyComboBox.SelectedIndex = -1

                Database.DisableControl(SecondSectionQuestionTextBox)
                Database.DisableControl(TrueFalseRemarkTextBox)
                Database.DisableControl(TrueFalseAnswerComboBox)
                Database.DisableControl(TrueFalseDifficultyComboBox)

                'enable the add button so that the next question can be added
                AddButton.Enabled = True
                CreateButton.Enabled = False
                EditButton.Enabled = False
                DeleteButton.Enabled = False

                AddButton.Focus()
            Else
                MsgBox(StringTable.ReadString(109125), MsgBoxStyle.Exclamation, Database.DialogTitle)
                SecondSectionQuestionTextBox.Focus()
            End If
        ElseIf Me.Tag = StringTable.ReadString(109298) Then

            ' The fill-in-the-blanks update resets the same four controls as its insert
            ' counterpart, the hint box included.
            If _questionBank.UpdateFillInTheBlanksQuestion() Then
                MsgBox(StringTable.ReadString(49465), MsgBoxStyle.Information, Database.DialogTitle)
                FourthSectionQuestionTextBox.Text = Nothing
                FourthSectionAnswerTextBox.Text = Nothing
                FourthSectionHintTextBox.Text = Nothing
                FillInTheBlanksDifficultyComboBox.SelectedIndex = -1

                Database.DisableControl(FourthSectionQuestionTextBox)
                Database.DisableControl(FourthSectionAnswerTextBox)
                Database.DisableControl(FourthSectionHintTextBox)
                Database.DisableControl(FillInTheBlanksDifficultyComboBox)

                'enable the add button so that the next question can be added
                AddButton.Enabled = True
                CreateButton.Enabled = False
                EditButton.Enabled = False
                DeleteButton.Enabled = False

                AddButton.Focus()
            Else
                MsgBox(StringTable.ReadString(109125), MsgBoxStyle.Exclamation, Database.DialogTitle)
                FourthSectionQuestionTextBox.Focus()
            End If

        ElseIf Me.Tag = StringTable.ReadString(109353) Then

            ' The matching-column update resets question, answer, remark and difficulty but not
            ' MatchingColumnSelectedInExamCheckBox or ThirdSectionDeleteButton.
            If _questionBank.UpdateMatchingColumnsQuestion() Then
                MsgBox(StringTable.ReadString(49465), MsgBoxStyle.Information, Database.DialogTitle)
                MatchingColumnQuestionTextBox.Text = Nothing
                MatchingColumnAnswerTextBox.Text = Nothing
                MatchingColumnRemarkTextBox.Text = Nothing
                MatchingColumnDifficultyComboBox.SelectedIndex = -1

                Database.DisableControl(MatchingColumnQuestionTextBox)
                Database.DisableControl(MatchingColumnAnswerTextBox)
                Database.DisableControl(MatchingColumnRemarkTextBox)
                Database.DisableControl(MatchingColumnDifficultyComboBox)

                'enable the add button so that the next question can be added
                AddButton.Enabled = True
                CreateButton.Enabled = False
                EditButton.Enabled = False
                DeleteButton.Enabled = False

                AddButton.Focus()
            Else
                MsgBox(StringTable.ReadString(109125), MsgBoxStyle.Exclamation, Database.DialogTitle)
                MatchingColumnQuestionTextBox.Focus()
            End If

        ElseIf Me.Tag = StringTable.ReadString(109406) Then

            ' The descriptive update clears question and answer and resets difficulty to -1 before
            ' locking all three controls.
            If _questionBank.UpdateDescriptiveTypeQuestion() Then
                MsgBox(StringTable.ReadString(49465), MsgBoxStyle.Information, Database.DialogTitle)
                FifthSectionQuestionTextBox.Text = Nothing
                FifthSectionAnswerTextBox.Text = Nothing
                DescriptiveTypeDifficultyComboBox.SelectedIndex = -1

                Database.DisableControl(FifthSectionQuestionTextBox)
                Database.DisableControl(FifthSectionAnswerTextBox)
                Database.DisableControl(DescriptiveTypeDifficultyComboBox)

                'enable the add button so that the next question can be added
                AddButton.Enabled = True
                CreateButton.Enabled = False
                EditButton.Enabled = False
                DeleteButton.Enabled = False

                AddButton.Focus()
            Else
                ' This is the last Tag branch. After it the sub ends, whichever Tag value was
                ' matched or not.
                MsgBox(StringTable.ReadString(109125), MsgBoxStyle.Exclamation, Database.DialogTitle)
                FifthSectionQuestionTextBox.Focus()
            End If

        End If
        'End conditions to add and update questions

    End Sub

End Class
