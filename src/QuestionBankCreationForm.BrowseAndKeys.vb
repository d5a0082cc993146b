' Event handlers for a question-bank form that loads a lesson's questions, pages through them and
' steers keyboard entry. Choosing a lesson or question type, or clicking Show, first shows only
' the group box for the chosen type. It then sets the lesson ID on _questionBank and loads all
' five question types for that lesson. The navigation buttons change the shared _currentIndex and
' then call ValidateAndLoadNextQuestion, refreshing the grid only when _autoRefreshEnabled is set.
' In each section, Enter moves focus along a fixed chain of fields and Space opens a combo box's
' list. A check box enables its combo box, and the chain skips that combo box while it is
' unchecked.
Partial Public Class QuestionBankCreationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The five per-type panels. ShowSelectedQuestionGroup shows one of them at a time, at the same
    ''' position.
    ''' </summary>
    Friend WithEvents MultipleChoiceGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents TrueFalseGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents FillInTheBlanksGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents MatchingColumnsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DescriptiveGroupBox As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' One handler serves three events, so a new lesson, a new type or a Show click all reload the
    ''' data the same way. The panel switch uses only the type text, so it runs first.
    ''' </summary>
    Private Sub LoadQuestionsForLesson(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowQuestionsButton.Click, LessonComboBox.SelectionChangeCommitted, QuestionTypeComboBox.SelectionChangeCommitted
        ShowSelectedQuestionGroup()
        ' The lesson ID must be set before the five select calls, which load questions for this
        ' ID. CInt of a Nothing SelectedValue gives 0, and a value that cannot be converted throws
        ' InvalidCastException.
        _questionBank.propLessonID = CInt(LessonComboBox.SelectedValue)
        _questionBank.selectMultipleChoiceQuestionsOfTheLession()
        _questionBank.selectTrueFalseQuestionsOfTheLession()
        Dim check As Boolean = _questionBank.selectFillInTheBlanksQuestionsOfTheLession()
        Dim check2 As Boolean = _questionBank.selectMatchingColumnsQuestionsOfTheLession()
        Dim check3 As Boolean = _questionBank.selectDescriptiveTypeQuestionsOfTheLession()
        ' The index is reset only after every type has been reloaded, so paging starts at position
        ' 0 of the new lesson's data.
        _currentIndex = 0
    End Sub

    ''' <summary>
    ''' Matches the trimmed combo box text against five exact labels, for example " True/False "
    ''' matches the third branch. Each branch hides the other four panels and places the chosen one
    ''' at Left 10, Top 150. If the text matches no label, nothing is hidden or shown and the
    ''' current panel stays.
    ''' </summary>
    Private Sub ShowSelectedQuestionGroup()
        If QuestionTypeComboBox.Text.Trim = "Multiple Choice" Then
            TrueFalseGroupBox.Hide()
            FillInTheBlanksGroupBox.Hide()
            MatchingColumnsGroupBox.Hide()
            DescriptiveGroupBox.Hide()
            MultipleChoiceGroupBox.Left = 10
            MultipleChoiceGroupBox.Top = 150
            MultipleChoiceGroupBox.Visible = True
        ElseIf QuestionTypeComboBox.Text.Trim = "Fill In The Blanks" Then
            MultipleChoiceGroupBox.Hide()
            TrueFalseGroupBox.Hide()
            MatchingColumnsGroupBox.Hide()
            DescriptiveGroupBox.Hide()
            FillInTheBlanksGroupBox.Left = 10
            FillInTheBlanksGroupBox.Top = 150
            FillInTheBlanksGroupBox.Visible = True
        ElseIf QuestionTypeComboBox.Text.Trim = "True/False" Then
            MultipleChoiceGroupBox.Hide()
            FillInTheBlanksGroupBox.Hide()
            MatchingColumnsGroupBox.Hide()
            DescriptiveGroupBox.Hide()
            TrueFalseGroupBox.Left = 10
            TrueFalseGroupBox.Top = 150
            TrueFalseGroupBox.Visible = True
        ElseIf QuestionTypeComboBox.Text.Trim = "Matching Columns" Then
            MultipleChoiceGroupBox.Hide()
            TrueFalseGroupBox.Hide()
            FillInTheBlanksGroupBox.Hide()
            DescriptiveGroupBox.Hide()
            MatchingColumnsGroupBox.Left = 10
            MatchingColumnsGroupBox.Top = 150
            MatchingColumnsGroupBox.Visible = True
        ElseIf QuestionTypeComboBox.Text.Trim = "Descriptive" Then
            MultipleChoiceGroupBox.Hide()
            TrueFalseGroupBox.Hide()
            FillInTheBlanksGroupBox.Hide()
            MatchingColumnsGroupBox.Hide()
            DescriptiveGroupBox.Left = 10
            DescriptiveGroupBox.Top = 150
            DescriptiveGroupBox.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Moves the index back by one before loading, so ValidateAndLoadNextQuestion sees the new
    ''' value. No bound is checked here, so from 0 the value passed on is -1.
    ''' </summary>
    Private Sub OnPreviousQuestionClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MovePreviousButton.Click
        _currentIndex = _currentIndex - 1
        ValidateAndLoadNextQuestion()
        ' The grid is redrawn only when auto-refresh is on; otherwise only the loaded question
        ' changes.
        If _autoRefreshEnabled Then
            RefreshQuestionGrid()
        End If

    End Sub

    ''' <summary>
    ''' Same as the Previous handler, but the index goes up by one. No upper bound is checked here,
    ''' so the value may pass the end of the loaded list.
    ''' </summary>
    Private Sub OnNextQuestionClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveNextButton.Click
        _currentIndex = _currentIndex + 1
        ValidateAndLoadNextQuestion()
        If _autoRefreshEnabled Then
            RefreshQuestionGrid()
        End If

    End Sub

    Private Sub MoveLastButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveLastButton.Click
        ' The fixed value -111 is passed on, not a position computed from a count.
        ' ValidateAndLoadNextQuestion is what turns it into a question.
        _currentIndex = -111
        ValidateAndLoadNextQuestion()

        If _autoRefreshEnabled Then
            RefreshQuestionGrid()
        End If
    End Sub

    ''' <summary>
    ''' In KeyPress, setting Handled to True drops the character. Only the digits (character codes
    ''' 48 to 57) and Backspace reach the control; every other key is dropped.
    ''' </summary>
    Private Sub AllowOnlyDigitKeys(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchIdTextBox.KeyPress
        ' And binds tighter than Or, so the test reads (48 to 57) Or Backspace. For example, "7"
        ' (55) passes, "a" (97) is dropped, and Backspace (Keys.Back, 8) passes.
        If Not (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Or e.KeyChar = Chr(Keys.Back)) Then
            e.Handled = True
        Else
            e.Handled = False
        End If

    End Sub

    ''' <summary>
    ''' The list is rebound each time the control gains focus, then opened, so it always shows
    ''' freshly bound difficulty levels.
    ''' </summary>
    Private Sub TrueFalseDifficultyComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrueFalseDifficultyComboBox.Enter
        BindTrueFalseDifficultyLevels()
        TrueFalseDifficultyComboBox.DroppedDown = True

    End Sub

    ''' <summary>
    ''' My.Forms.MDIParentFormNew creates the default instance if none exists yet. Activating it happens
    ''' before the list is bound and opened.
    ''' </summary>
    Private Sub MultipleChoiceDifficultyComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MultipleChoiceDifficultyComboBox.Enter
        My.Forms.MDIParentFormNew.Activate()
        BindDifficultyLevels()
        MultipleChoiceDifficultyComboBox.DroppedDown = True

    End Sub

    ''' <summary>
    ''' Same pattern for the fill-in-the-blanks difficulty list: bind on entry, then open it.
    ''' </summary>
    Private Sub FillInTheBlanksDifficultyComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles FillInTheBlanksDifficultyComboBox.Enter
        BindFillInTheBlanksDifficultyLevels()
        FillInTheBlanksDifficultyComboBox.DroppedDown = True

    End Sub

    Private Sub MatchingColumnDifficultyComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MatchingColumnDifficultyComboBox.Enter
        BindMatchingColumnDifficultyLevels()
        MatchingColumnDifficultyComboBox.DroppedDown = True
    End Sub

    Private Sub DescriptiveTypeDifficultyComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptiveTypeDifficultyComboBox.Enter
        BindDescriptiveTypeDifficultyLevels()
        DescriptiveTypeDifficultyComboBox.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Enter moves on to the section's check box; Space opens the list. Neither key is marked
    ''' handled, so the combo box still receives it.
    ''' </summary>
    Private Sub MultipleChoiceDifficultyComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MultipleChoiceDifficultyComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            FirstSectionEnabledCheckBox.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            MultipleChoiceDifficultyComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' On Enter, the True/False chain goes from difficulty to SecondSectionEnabledCheckBox.
    ''' </summary>
    Private Sub TrueFalseDifficultyComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TrueFalseDifficultyComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            SecondSectionEnabledCheckBox.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            TrueFalseDifficultyComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' On Enter, the fill-in-the-blanks chain goes from difficulty to FourthSectionEnabledCheckBox.
    ''' </summary>
    Private Sub FillInTheBlanksDifficultyComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FillInTheBlanksDifficultyComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            FourthSectionEnabledCheckBox.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            FillInTheBlanksDifficultyComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' On Enter, the matching-columns chain goes from difficulty to
    ''' MatchingColumnSelectedInExamCheckBox.
    ''' </summary>
    Private Sub MatchingColumnDifficultyComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MatchingColumnDifficultyComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            MatchingColumnSelectedInExamCheckBox.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            MatchingColumnDifficultyComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' On Enter, the descriptive chain goes from difficulty to DescriptiveCheckBox.
    ''' </summary>
    Private Sub DescriptiveTypeDifficultyComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescriptiveTypeDifficultyComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            DescriptiveCheckBox.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            DescriptiveTypeDifficultyComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the answer list as soon as the field gains focus, so a choice can be made by keyboard
    ''' without clicking.
    ''' </summary>
    Private Sub TrueFalseAnswerComboBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrueFalseAnswerComboBox.Enter
        TrueFalseAnswerComboBox.DroppedDown = True
    End Sub

    ''' <summary>
    ''' The True/False chain starts here: answer, then difficulty, then the section check box.
    ''' </summary>
    Private Sub TrueFalseAnswerComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TrueFalseAnswerComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            TrueFalseDifficultyComboBox.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            TrueFalseAnswerComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Gives QuestionCountForm this form's MDI parent, so it opens inside the same container. If
    ''' this form has no MDI parent, Nothing is assigned and the form opens top-level.
    ''' </summary>
    Private Sub OpenChildForm(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Forms.QuestionCountForm.MdiParent = MdiParent
        My.Forms.QuestionCountForm.Show()
    End Sub

    ''' <summary>
    ''' Rebinds the university exam lists without opening any dialog.
    ''' </summary>
    Private Sub OnRefreshClick(ByVal sender As Object, ByVal e As System.EventArgs)
        BindUniversityExams()
    End Sub

    ''' <summary>
    ''' The level combo box is usable only while the check box is ticked.
    ''' FirstSectionEnabledCheckBox_KeyDown relies on this to choose where focus goes.
    ''' </summary>
    Private Sub OnMultipleChoiceCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstSectionEnabledCheckBox.CheckedChanged
        If FirstSectionEnabledCheckBox.Checked = True Then
            FirstSectionLevelComboBox.Enabled = True
        Else
            FirstSectionLevelComboBox.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' ShowDialog is modal, so BindUniversityExams runs only after ExamNameMasterForm closes and
    ''' picks up its changes. It runs whatever DialogResult the dialog returns.
    ''' </summary>
    Private Sub OnOpenDialogClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstSectionDeleteButton.Click
        My.Forms.ExamNameMasterForm.ShowDialog()
        BindUniversityExams()
    End Sub

    ''' <summary>
    ''' Ends the first section's chain: Enter goes to ExplanationTextBox.
    ''' </summary>
    Private Sub FirstSectionLevelComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FirstSectionLevelComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ExplanationTextBox.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            FirstSectionLevelComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' When the box is unchecked, the level combo box is disabled and could not take focus, so
    ''' Enter skips straight to ExplanationTextBox.
    ''' </summary>
    Private Sub FirstSectionEnabledCheckBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FirstSectionEnabledCheckBox.KeyDown
            If e.KeyCode = Keys.Enter Then
                If FirstSectionEnabledCheckBox.Checked = True Then
                    FirstSectionLevelComboBox.Focus()
                Else
                    ExplanationTextBox.Focus()
                End If
            End If
    End Sub

    ''' <summary>
    ''' Same modal-then-rebind sequence as FirstSectionDeleteButton.
    ''' </summary>
    Private Sub ThirdSectionDeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ThirdSectionDeleteButton.Click
        My.Forms.ExamNameMasterForm.ShowDialog()
        BindUniversityExams()
    End Sub

    ''' <summary>
    ''' Same modal-then-rebind sequence; the returned DialogResult does not change what follows.
    ''' </summary>
    Private Sub FourthSectionDeleteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourthSectionDeleteButton.Click
        Dim dr As DialogResult = My.Forms.ExamNameMasterForm.ShowDialog()
        BindUniversityExams()
    End Sub

    ''' <summary>
    ''' Ends the True/False chain: Enter goes to the remark box.
    ''' </summary>
    Private Sub OnTrueFalseKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SecondSectionSubjectComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            TrueFalseRemarkTextBox.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            SecondSectionSubjectComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Skips the subject combo box when unchecked, because OnTrueFalseCheckChanged has disabled it.
    ''' </summary>
    Private Sub SecondSectionEnabledCheckBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SecondSectionEnabledCheckBox.KeyDown
            If e.KeyCode = Keys.Enter Then
                If SecondSectionEnabledCheckBox.Checked = True Then
                    SecondSectionSubjectComboBox.Focus()
                Else
                    TrueFalseRemarkTextBox.Focus()
                End If
            End If
    End Sub

    ''' <summary>
    ''' Same modal-then-rebind sequence as the other exam dialog buttons.
    ''' </summary>
    Private Sub OnTrueFalseAddClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondSectionDeleteButton.Click
        Dim dr As DialogResult = My.Forms.ExamNameMasterForm.ShowDialog()
        BindUniversityExams()
    End Sub

    ''' <summary>
    ''' Skips the exam combo box when unchecked, because
    ''' MatchingColumnSelectedInExamCheckBox_CheckedChanged has disabled it.
    ''' </summary>
    Private Sub MatchingColumnSelectedInExamCheckBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MatchingColumnSelectedInExamCheckBox.KeyDown
            If e.KeyCode = Keys.Enter Then
                If MatchingColumnSelectedInExamCheckBox.Checked = True Then
                    MatchingColumnUniversityExamComboBox.Focus()
                Else
                    MatchingColumnRemarkTextBox.Focus()
                End If
            End If
    End Sub

    ''' <summary>
    ''' Ends the matching-columns chain: Enter goes to the remark box.
    ''' </summary>
    Private Sub MatchingColumnUniversityExamComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MatchingColumnUniversityExamComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            MatchingColumnRemarkTextBox.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            MatchingColumnUniversityExamComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Ends the fill-in-the-blanks chain: Enter goes to FourthSectionHintTextBox.
    ''' </summary>
    Private Sub FourthSectionLevelComboBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FourthSectionLevelComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            FourthSectionHintTextBox.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            FourthSectionLevelComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps the fourth section's level combo box enabled only while its check box is ticked.
    ''' </summary>
    Private Sub FourthSectionEnabledCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FourthSectionEnabledCheckBox.CheckedChanged
        If FourthSectionEnabledCheckBox.Checked = True Then
            FourthSectionLevelComboBox.Enabled = True
        Else
            FourthSectionLevelComboBox.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Skips the level combo box when unchecked, because
    ''' FourthSectionEnabledCheckBox_CheckedChanged has disabled it.
    ''' </summary>
    Private Sub FourthSectionEnabledCheckBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FourthSectionEnabledCheckBox.KeyDown
            If e.KeyCode = Keys.Enter Then
                If FourthSectionEnabledCheckBox.Checked = True Then
                    FourthSectionLevelComboBox.Focus()
                Else
                    FourthSectionHintTextBox.Focus()
                End If
            End If
    End Sub

    ''' <summary>
    ''' Enables the True/False subject combo box only while SecondSectionEnabledCheckBox is ticked.
    ''' </summary>
    Private Sub OnTrueFalseCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SecondSectionEnabledCheckBox.CheckedChanged
        If SecondSectionEnabledCheckBox.Checked = True Then
            SecondSectionSubjectComboBox.Enabled = True
        Else
            SecondSectionSubjectComboBox.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the matching-columns exam combo box only while its check box is ticked.
    ''' </summary>
    Private Sub MatchingColumnSelectedInExamCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MatchingColumnSelectedInExamCheckBox.CheckedChanged
        If MatchingColumnSelectedInExamCheckBox.Checked = True Then
            MatchingColumnUniversityExamComboBox.Enabled = True
        Else
            MatchingColumnUniversityExamComboBox.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the descriptive count combo box only while DescriptiveCheckBox is ticked.
    ''' </summary>
    Private Sub OnDescriptiveCheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptiveCheckBox.CheckedChanged
        If DescriptiveCheckBox.Checked = True Then
            DescriptiveCountComboBox.Enabled = True
        Else
            DescriptiveCountComboBox.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The descriptive chain ends at CreateButton. When unchecked, it goes there directly, because
    ''' the count combo box is disabled.
    ''' </summary>
    Private Sub DescriptiveCheckBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescriptiveCheckBox.KeyDown
            If e.KeyCode = Keys.Enter Then
                If DescriptiveCheckBox.Checked = True Then
                    DescriptiveCountComboBox.Focus()
                Else
                    CreateButton.Focus()
                End If
            End If
    End Sub

    ''' <summary>
    ''' Enter from the count combo box goes to CreateButton; Space opens the list.
    ''' </summary>
    Private Sub OnDescriptiveKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DescriptiveCountComboBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            CreateButton.Focus()
        ElseIf e.KeyCode = Keys.Space Then
            DescriptiveCountComboBox.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Same modal-then-rebind sequence as the other exam dialog buttons.
    ''' </summary>
    Private Sub OnDescriptiveAddClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FifthSectionDeleteButton.Click
        Dim dr As DialogResult = My.Forms.ExamNameMasterForm.ShowDialog()
        BindUniversityExams()
    End Sub

    ''' <summary>
    ''' Also opens ExamNameMasterForm modally and then rebinds the exam lists.
    ''' </summary>
    Private Sub OnDescriptiveEditClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptiveQuestionButton.Click
        Dim dr As DialogResult = My.Forms.ExamNameMasterForm.ShowDialog()
        BindUniversityExams()
    End Sub

    Private Sub OnNoOpClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptiveAnswerButton.Click
    End Sub

End Class
