' Sets up the question-bank entry form and opens one question section for input. On load,
' BindUniversities runs first, then PopulateComboBoxes binds the option lists, and the buttons are
' placed in their initial state. The Proceed handler (AddButton.Click) checks that five selections
' are made. It then maps the chosen question type to a section key stored in Me.Tag and uses that
' key to enable, clear and focus only the controls of that section. Me.Tag is the state that
' carries the chosen type from the Select Case to the If chain that follows.
Imports App

Partial Public Class QuestionBankCreationForm
    Inherits System.Windows.Forms.Form

    Private Sub OnFormLoadSetup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BindUniversities()
        PopulateComboBoxes()
        ' Places the multiple-choice group box at a fixed spot, 10 pixels from the left and 150
        ' from the top of its container's client area, whatever its position at design time.
        MultipleChoiceGroupBox.Left = 10
        MultipleChoiceGroupBox.Top = 150
        ' Before any Proceed, only Add, Exit and Clear are usable. Edit, Delete and Create stay
        ' disabled until a section has been opened.
        AddButton.Enabled = True
        ExitButton.Enabled = True
        ClearButton.Enabled = True
        EditButton.Enabled = False
        DeleteButton.Enabled = False
        CreateButton.Enabled = False
        ' UniversityNameComboBox is the first selection checked on Proceed and the control focus returns
        ' to when a selection is missing.
        UniversityNameComboBox.Focus()
    End Sub

    Private Sub ProceedButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        ' The grid rows and the clipboard are cleared before validation. A Proceed that then fails
        ' on a missing selection still leaves the grid empty.
        QuestionsGrid.Rows.Clear()
        Clipboard.Clear()
        ' SelectedIndex is -1 when a combo box has no selection. The check fails if any one of the
        ' five lists (university, course, subject, lesson, question type) is unselected. Because
        ' Or does not short-circuit, all five are read every time.
        If UniversityNameComboBox.SelectedIndex < 0 Or CourseNameComboBox.SelectedIndex < 0 Or SubjectNameComboBox.SelectedIndex < 0 Or LessonComboBox.SelectedIndex < 0 Or QuestionTypeComboBox.SelectedIndex < 0 Then
            ' The warning text comes from the string table and is shown with the shared dialog
            ' title. The handler then stops without touching Me.Tag or any section.
            MsgBox(StringTable.ReadString(108083), MsgBoxStyle.Exclamation, Database.DialogTitle)
            UniversityNameComboBox.Focus()
            Exit Sub
        End If
        ' The trimmed question-type text is compared with five display strings, and each match
        ' stores its own section key in Me.Tag. If the text matches none of them, Me.Tag keeps
        ' whatever it held before this click.
        Select Case QuestionTypeComboBox.Text.Trim
            Case StringTable.ReadString(73811)
                Me.Tag = StringTable.ReadString(108164)
            Case StringTable.ReadString(73842)
                Me.Tag = StringTable.ReadString(108215)
            Case StringTable.ReadString(107933)
                Me.Tag = StringTable.ReadString(108256)
            Case StringTable.ReadString(73863)
                Me.Tag = StringTable.ReadString(108309)
            Case StringTable.ReadString(73929)
                Me.Tag = StringTable.ReadString(108360)
        End Select
        ' Each branch opens one section. It enables that section's controls through
        ' Database.EnableControl, makes its text boxes editable, blanks their text and moves focus
        ' to the question box. Controls of the other sections are not changed here.
        If Me.Tag = StringTable.ReadString(108164) Then
            Database.EnableControl(MultipleChoiceQuestionTextBox)
            Database.EnableControl(AnswerATextBox)
            Database.EnableControl(AnswerBTextBox)
            Database.EnableControl(AnswerCTextBox)
            Database.EnableControl(AnswerDTextBox)
            Database.EnableControl(ExplanationTextBox)
            Database.EnableControl(MultipleChoiceAnswerComboBox)
            Database.EnableControl(MultipleChoiceDifficultyComboBox)
            ' The multiple-choice branch is the only one that clears four answer boxes and an
            ' explanation. It also enables the section's check box and delete button so the entry
            ' can be managed.
            FirstSectionEnabledCheckBox.Enabled = True
            FirstSectionDeleteButton.Enabled = True
            MultipleChoiceQuestionTextBox.ReadOnly = False
            AnswerATextBox.ReadOnly = False
            AnswerBTextBox.ReadOnly = False
            AnswerCTextBox.ReadOnly = False
            AnswerDTextBox.ReadOnly = False
            ExplanationTextBox.ReadOnly = False
            MultipleChoiceQuestionTextBox.Text = Nothing
            AnswerATextBox.Text = Nothing
            AnswerBTextBox.Text = Nothing
            AnswerCTextBox.Text = Nothing
            AnswerDTextBox.Text = Nothing
            ExplanationTextBox.Text = Nothing
            Dim focused As Boolean = MultipleChoiceQuestionTextBox.Focus
        ElseIf Me.Tag = StringTable.ReadString(108215) Then
            ' The second section has a single question box and a remark box. Its answer and
            ' difficulty come from combo boxes, which are enabled but not cleared.
            Database.EnableControl(SecondSectionQuestionTextBox)
            Database.EnableControl(TrueFalseAnswerComboBox)
            Database.EnableControl(TrueFalseRemarkTextBox)
            Database.EnableControl(TrueFalseDifficultyComboBox)
            SecondSectionEnabledCheckBox.Enabled = True
            SecondSectionDeleteButton.Enabled = True
            SecondSectionQuestionTextBox.ReadOnly = False
            TrueFalseRemarkTextBox.ReadOnly = False
            SecondSectionQuestionTextBox.Text = Nothing
            TrueFalseRemarkTextBox.Text = Nothing
            SecondSectionQuestionTextBox.Focus()
        ElseIf Me.Tag = StringTable.ReadString(108256) Then
            ' In the fourth section the answer and hint are free-text boxes, so all three text
            ' boxes are made editable and emptied.
            Database.EnableControl(FourthSectionQuestionTextBox)
            Database.EnableControl(FourthSectionAnswerTextBox)
            Database.EnableControl(FourthSectionHintTextBox)
            Database.EnableControl(FillInTheBlanksDifficultyComboBox)
            FourthSectionEnabledCheckBox.Enabled = True
            FourthSectionQuestionTextBox.ReadOnly = False
            FourthSectionAnswerTextBox.ReadOnly = False
            FourthSectionHintTextBox.ReadOnly = False
            FourthSectionDeleteButton.Enabled = True
            FourthSectionQuestionTextBox.Text = Nothing
            FourthSectionAnswerTextBox.Text = Nothing
            FourthSectionHintTextBox.Text = Nothing
            FourthSectionQuestionTextBox.Focus()
        ElseIf Me.Tag = StringTable.ReadString(108309) Then
            ' The matching-column section uses its own check box,
            ' MatchingColumnSelectedInExamCheckBox, in place of a section-numbered one. Its delete
            ' button is ThirdSectionDeleteButton.
            Database.EnableControl(MatchingColumnQuestionTextBox)
            Database.EnableControl(MatchingColumnAnswerTextBox)
            Database.EnableControl(MatchingColumnRemarkTextBox)
            Database.EnableControl(MatchingColumnDifficultyComboBox)
            MatchingColumnSelectedInExamCheckBox.Enabled = True
            ThirdSectionDeleteButton.Enabled = True
            MatchingColumnQuestionTextBox.ReadOnly = False
            MatchingColumnAnswerTextBox.ReadOnly = False
            MatchingColumnRemarkTextBox.ReadOnly = False
            MatchingColumnQuestionTextBox.Text = Nothing
            MatchingColumnAnswerTextBox.Text = Nothing
            MatchingColumnRemarkTextBox.Text = Nothing
            MatchingColumnQuestionTextBox.Focus()
        ElseIf Me.Tag = StringTable.ReadString(108360) Then
            Database.EnableControl(FifthSectionQuestionTextBox)
            Database.EnableControl(FifthSectionAnswerTextBox)
            Database.EnableControl(DescriptiveTypeDifficultyComboBox)
            DescriptiveCheckBox.Enabled = True
            FifthSectionDeleteButton.Enabled = True
            ' In the fifth section only the question box goes through EnableControl. The answer
            ' box is explicitly disabled and its text cleared, and no ReadOnly flags are changed
            ' in this branch.
            FifthSectionAnswerTextBox.Enabled = False
            FifthSectionQuestionTextBox.Text = Nothing
            FifthSectionAnswerTextBox.Text = Nothing
            Dim focused As Boolean = FifthSectionQuestionTextBox.Focus
        End If
        ' Once a section is open, Add is disabled and Create is enabled, so the next step is to
        ' create the entry rather than open a section again. Edit and Delete stay off.
        AddButton.Enabled = False
        CreateButton.Enabled = True
        EditButton.Enabled = False
        DeleteButton.Enabled = False
        ExitButton.Enabled = True
        ClearButton.Enabled = True
    End Sub

    Private Sub PopulateComboBoxes()
        ' selectLanguageNames runs before any DataSet table is read below. Its Boolean result is
        ' kept in x.
        Dim x As Boolean = _languageMaster.selectLanguageNames()
        ' Every combo box below follows the same pattern. Column 1 of the named table gives the
        ' display member, trimmed, and column 0 gives the value member. Each table must exist in
        ' Database.DataSet and have at least two columns; otherwise the lookup fails when the form
        ' loads.
        ModuleComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9281)).Columns(1).ToString.Trim
        ModuleComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9281)).Columns(0).ToString
        ' DataSource is assigned after DisplayMember and ValueMember. This way the list binds with
        ' the right columns already set, instead of first binding to the default ones.
        ModuleComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9281))

        CategoryComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9320)).Columns(1).ToString.Trim
        CategoryComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9320)).Columns(0).ToString
        CategoryComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9320))

        LevelComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9359)).Columns(1).ToString.Trim
        LevelComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9359)).Columns(0).ToString
        LevelComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9359))

        StatusComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9398)).Columns(1).ToString.Trim
        StatusComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9398)).Columns(0).ToString
        StatusComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9398))

        ChoicesFontSizeComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9437)).Columns(1).ToString.Trim
        ChoicesFontSizeComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9437)).Columns(0).ToString
        ChoicesFontSizeComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9437))

        HintFontSizeComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9476)).Columns(1).ToString.Trim
        HintFontSizeComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9476)).Columns(0).ToString
        HintFontSizeComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9476))

        ' The true/false, fill-in-the-blanks, matching and descriptive sections each get their own
        ' module and font-size lists, bound to separate tables rather than sharing one.
        TrueFalseModuleComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9515)).Columns(1).ToString.Trim
        TrueFalseModuleComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9515)).Columns(0).ToString
        TrueFalseModuleComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9515))

        TrueFalseFontSizeComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9554)).Columns(1).ToString.Trim
        TrueFalseFontSizeComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9554)).Columns(0).ToString
        TrueFalseFontSizeComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9554))

        FillInTheBlanksModuleComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9593)).Columns(1).ToString.Trim
        FillInTheBlanksModuleComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9593)).Columns(0).ToString
        FillInTheBlanksModuleComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9593))

        ' The fill-in-the-blanks type list and the matching-columns type list (below) come from
        ' their own tables. The selected value of each is its column 0 value.
        FillInTheBlanksTypeComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9632)).Columns(1).ToString.Trim
        FillInTheBlanksTypeComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9632)).Columns(0).ToString
        FillInTheBlanksTypeComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9632))

        FillInTheBlanksFontSizeComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9673)).Columns(1).ToString.Trim
        FillInTheBlanksFontSizeComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9673)).Columns(0).ToString
        FillInTheBlanksFontSizeComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9673))

        MatchingModuleComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9714)).Columns(1).ToString.Trim
        MatchingModuleComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9714)).Columns(0).ToString
        MatchingModuleComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9714))

        MatchingColumnsTypeComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9755)).Columns(1).ToString.Trim
        MatchingColumnsTypeComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9755)).Columns(0).ToString
        MatchingColumnsTypeComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9755))

        MatchingFontSizeComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9796)).Columns(1).ToString.Trim
        MatchingFontSizeComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9796)).Columns(0).ToString
        MatchingFontSizeComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9796))

        DescriptiveModuleComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9837)).Columns(1).ToString.Trim
        DescriptiveModuleComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9837)).Columns(0).ToString
        DescriptiveModuleComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9837))

        ' The descriptive answer-type list is the last binding. After this the form's Load handler
        ' places the group box and sets the buttons.
        DescriptiveAnswerTypeComboBox.DisplayMember = Database.DataSet.Tables(StringTable.ReadString(9878)).Columns(1).ToString.Trim
        DescriptiveAnswerTypeComboBox.ValueMember = Database.DataSet.Tables(StringTable.ReadString(9878)).Columns(0).ToString
        DescriptiveAnswerTypeComboBox.DataSource = Database.DataSet.Tables(StringTable.ReadString(9878))
    End Sub
End Class
