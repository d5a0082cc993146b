' Resets the question-bank form to an empty, locked state, or closes it. The clear handler works
' through five question sections in a fixed pattern. For each section it first empties the text
' boxes and sets the combo-box selections to -1. It then unchecks and disables that section's
' checkbox and delete button. Finally it passes the section's input controls to
' App.Database.DisableControl. After the last section, Add is the only one of the Add, Create,
' Edit and Delete buttons left enabled, and it receives focus.
Partial Public Class QuestionBankCreationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so their events can be bound with Handles clauses; every field here is
    ''' reset by ClearAllFields.
    ''' </summary>
    Friend WithEvents EditButton As System.Windows.Forms.Button
    Friend WithEvents DeleteButton As System.Windows.Forms.Button
    Friend WithEvents CreateButton As System.Windows.Forms.Button
    Friend WithEvents AddButton As System.Windows.Forms.Button
    Friend WithEvents SecondSectionQuestionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FourthSectionQuestionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FourthSectionAnswerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FifthSectionAnswerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstSectionEnabledCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SecondSectionEnabledCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FourthSectionEnabledCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DescriptiveCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents FifthSectionQuestionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FirstSectionDeleteButton As System.Windows.Forms.Button
    Friend WithEvents SecondSectionDeleteButton As System.Windows.Forms.Button
    Friend WithEvents ThirdSectionDeleteButton As System.Windows.Forms.Button
    Friend WithEvents FourthSectionDeleteButton As System.Windows.Forms.Button
    Friend WithEvents FifthSectionDeleteButton As System.Windows.Forms.Button
    Friend WithEvents ExplanationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents FourthSectionHintTextBox As System.Windows.Forms.TextBox

#Region " CODES FOR THE QUESTION BANK CREATION MODULE "

    ''' <summary>
    ''' Me.Close goes through the form's normal closing sequence, so its closing events fire just as
    ''' they do for the window's close box.
    ''' </summary>
    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Setting a TextBox's Text to Nothing leaves it holding an empty string. Setting SelectedIndex
    ''' to -1 clears a selection but keeps the list items.
    ''' </summary>
    Private Sub ClearAllFields(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearButton.Click
        MultipleChoiceQuestionTextBox.Text = Nothing : AnswerATextBox.Text = Nothing
        AnswerBTextBox.Text = Nothing : AnswerCTextBox.Text = Nothing
        AnswerDTextBox.Text = Nothing : ExplanationTextBox.Text = Nothing
        MultipleChoiceAnswerComboBox.SelectedIndex = -1 : MultipleChoiceDifficultyComboBox.SelectedIndex = -1
        ' If the box was checked, setting Checked to False still raises CheckedChanged even though
        ' the box is already disabled.
        FirstSectionEnabledCheckBox.Enabled = False : FirstSectionEnabledCheckBox.Checked = False
        FirstSectionDeleteButton.Enabled = False

        ' Values are cleared before DisableControl runs. FirstSectionLevelComboBox is passed here,
        ' but its selection is not reset above.
        Call App.Database.DisableControl(MultipleChoiceQuestionTextBox) : Call App.Database.DisableControl(AnswerATextBox)
        Call App.Database.DisableControl(AnswerBTextBox) : Call App.Database.DisableControl(AnswerCTextBox)
        Call App.Database.DisableControl(AnswerDTextBox) : Call App.Database.DisableControl(ExplanationTextBox)
        Call App.Database.DisableControl(MultipleChoiceAnswerComboBox) : Call App.Database.DisableControl(MultipleChoiceDifficultyComboBox)
        Call App.Database.DisableControl(FirstSectionLevelComboBox)

        ' Second section, which follows the same clear-then-disable pattern.
        ' SecondSectionSubjectComboBox is disabled below but keeps its selection.
        SecondSectionQuestionTextBox.Text = Nothing : TrueFalseAnswerComboBox.SelectedIndex = -1
        TrueFalseRemarkTextBox.Text = Nothing : TrueFalseDifficultyComboBox.SelectedIndex = -1
        SecondSectionEnabledCheckBox.Enabled = False : SecondSectionEnabledCheckBox.Checked = False
        SecondSectionDeleteButton.Enabled = False

        Call App.Database.DisableControl(SecondSectionQuestionTextBox) : Call App.Database.DisableControl(TrueFalseAnswerComboBox)
        Call App.Database.DisableControl(TrueFalseRemarkTextBox) : Call App.Database.DisableControl(TrueFalseDifficultyComboBox)
        Call App.Database.DisableControl(SecondSectionSubjectComboBox)

        ' Third section. Its checkbox is MatchingColumnSelectedInExamCheckBox, and
        ' MatchingColumnUniversityExamComboBox is disabled without its selection being cleared.
        MatchingColumnQuestionTextBox.Text = Nothing : MatchingColumnAnswerTextBox.Text = Nothing
        MatchingColumnRemarkTextBox.Text = Nothing : MatchingColumnDifficultyComboBox.SelectedIndex = -1
        MatchingColumnSelectedInExamCheckBox.Enabled = False : MatchingColumnSelectedInExamCheckBox.Checked = False
        ThirdSectionDeleteButton.Enabled = False

        Call App.Database.DisableControl(MatchingColumnQuestionTextBox) : Call App.Database.DisableControl(MatchingColumnAnswerTextBox)
        Call App.Database.DisableControl(MatchingColumnRemarkTextBox) : Call App.Database.DisableControl(MatchingColumnDifficultyComboBox)
        Call App.Database.DisableControl(MatchingColumnUniversityExamComboBox)

        ' Fourth section, which has a hint box where the second and third sections have a remark
        ' box. FourthSectionLevelComboBox keeps its selection.
        FourthSectionQuestionTextBox.Text = Nothing : FourthSectionAnswerTextBox.Text = Nothing
        FourthSectionHintTextBox.Text = Nothing : FillInTheBlanksDifficultyComboBox.SelectedIndex = -1
        FourthSectionEnabledCheckBox.Enabled = False : FourthSectionEnabledCheckBox.Checked = False
        FourthSectionDeleteButton.Enabled = False

        Call App.Database.DisableControl(FourthSectionQuestionTextBox) : Call App.Database.DisableControl(FourthSectionAnswerTextBox)
        Call App.Database.DisableControl(FourthSectionHintTextBox) : Call App.Database.DisableControl(FillInTheBlanksDifficultyComboBox)
        Call App.Database.DisableControl(FourthSectionLevelComboBox)

        ' Fifth section, which has no hint or remark box. DescriptiveCountComboBox is disabled
        ' below without being reset.
        FifthSectionQuestionTextBox.Text = Nothing : FifthSectionAnswerTextBox.Text = Nothing
        DescriptiveTypeDifficultyComboBox.SelectedIndex = -1
        DescriptiveCheckBox.Enabled = False : DescriptiveCheckBox.Checked = False
        FifthSectionDeleteButton.Enabled = False

        Call App.Database.DisableControl(FifthSectionQuestionTextBox) : Call App.Database.DisableControl(FifthSectionAnswerTextBox)
        Call App.Database.DisableControl(DescriptiveTypeDifficultyComboBox) : Call App.Database.DisableControl(DescriptiveCountComboBox)

        ' These four buttons are set explicitly, whatever state they were in before the clear.
        AddButton.Enabled = True : CreateButton.Enabled = False
        EditButton.Enabled = False : DeleteButton.Enabled = False

        ' Focus only succeeds on a visible, enabled control, so Add must be enabled on the line
        ' above before this call.
        AddButton.Focus()

    End Sub
#End Region

End Class
