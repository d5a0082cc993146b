''' <summary>
''' The controls InitializeComponent creates that no other part of the form declares.
''' </summary>
Partial Class QuestionBankCreationForm
    Friend WithEvents ChapterButton As System.Windows.Forms.Button
    Friend WithEvents SelectionGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents MaxQuestionsLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' RefreshQuestionGrid reads this box through Val and CInt as the number of similar questions
    ''' to list. Blank or non-numeric text gives 0, which leaves the grid empty, and text such as "5
    ''' rows" gives 5.
    ''' </summary>
    Friend WithEvents MaxQuestionsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TopicFilterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MarksFilterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LevelFilterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TypeFilterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DifficultyFilterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ChapterFilterCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' When ticked, a paste into the question box (_maxQuestions 0) splits the whole clipboard text
    ''' into the question, four answers, the correct answer and an explanation. When clear, the
    ''' clipboard text goes into the question box as it is.
    ''' </summary>
    Friend WithEvents SecondOptionCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Its CheckedChanged handler copies Checked into _autoRefreshEnabled. MoveFirstButton_Click
    ''' reads that field to decide whether it also rebuilds the similar-question grid.
    ''' </summary>
    Friend WithEvents AutoRefreshCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Checked is copied into RefreshTimer.Enabled, so the timed clipboard paste runs while this
    ''' box is ticked and stops when it is cleared.
    ''' </summary>
    Friend WithEvents FirstOptionCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents LessonButton As System.Windows.Forms.Button
    Friend WithEvents QuestionTypeLabel As System.Windows.Forms.Label
    Friend WithEvents LessonLabel As System.Windows.Forms.Label
    Friend WithEvents SectionButton As System.Windows.Forms.Button
    Friend WithEvents ChapterLabel As System.Windows.Forms.Label
    Friend WithEvents ChapterButton2 As System.Windows.Forms.Button
    Friend WithEvents SectionLabel As System.Windows.Forms.Label
    Friend WithEvents ChapterLabel2 As System.Windows.Forms.Label
    Friend WithEvents NavigationGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Rebuilds the similar-question grid from the words currently in the multiple-choice question
    ''' box.
    ''' </summary>
    Friend WithEvents MoreButton As System.Windows.Forms.Button
    Friend WithEvents RecordNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MoveLastButton As System.Windows.Forms.Button
    Friend WithEvents MoveNextButton As System.Windows.Forms.Button
    Friend WithEvents MovePreviousButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Sets browsing back to index 0 and loads that question. If auto refresh is on, it then
    ''' rebuilds the similar-question grid.
    ''' </summary>
    Friend WithEvents MoveFirstButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    ''' <summary>
    ''' ValidateSelectionsAndApply enables this button together with CreateButton when an edit
    ''' begins.
    ''' </summary>
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ChoicesFontSizeLabel As System.Windows.Forms.Label
    Friend WithEvents CategoryLabel As System.Windows.Forms.Label
    Friend WithEvents LevelLabel As System.Windows.Forms.Label
    Friend WithEvents DifficultyLabel As System.Windows.Forms.Label
    Friend WithEvents AnswerLabel As System.Windows.Forms.Label
    Friend WithEvents MultipleChoiceTitleLabel As System.Windows.Forms.Label
    Friend WithEvents HintFontSizeLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The selected value is stored as the remark language ID of a true/false question.
    ''' </summary>
    Friend WithEvents TrueFalseFontSizeComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The selected value is stored as the question language ID of a true/false question.
    ''' </summary>
    Friend WithEvents TrueFalseModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrueFalseFontSizeLabel As System.Windows.Forms.Label
    Friend WithEvents TrueFalseTitleLabel As System.Windows.Forms.Label
    Friend WithEvents DifficultyLevelLabel2 As System.Windows.Forms.Label
    Friend WithEvents MatchingTypeLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The value chosen here becomes the fill-in-the-blanks remark language ID. The type combo
    ''' below gives the blank-answer language ID and the module combo gives the question language
    ''' ID.
    ''' </summary>
    Friend WithEvents FillInTheBlanksFontSizeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FillInTheBlanksTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FillInTheBlanksModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FillInTheBlanksFontSizeLabel As System.Windows.Forms.Label
    Friend WithEvents FillInTheBlanksTitleLabel As System.Windows.Forms.Label
    Friend WithEvents DifficultyLevelLabel3 As System.Windows.Forms.Label
    Friend WithEvents FillInTheBlanksTypeLabel As System.Windows.Forms.Label
    Friend WithEvents MatchingColumnsTypeLabel As System.Windows.Forms.Label
    Friend WithEvents DifficultyLevelLabel4 As System.Windows.Forms.Label
    Friend WithEvents MatchingTitleLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The value chosen here becomes the matching-columns remark language ID. The module combo
    ''' gives the question language ID and the columns-type combo gives the answer language ID.
    ''' </summary>
    Friend WithEvents MatchingFontSizeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MatchingModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MatchingColumnsTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MatchingFontSizeLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The value chosen here becomes the descriptive question's language ID, and the answer-type
    ''' combo below gives its answer language ID.
    ''' </summary>
    Friend WithEvents DescriptiveModuleComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptiveAnswerTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptiveTitleLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptiveQuestionButton As System.Windows.Forms.Button
    Friend WithEvents DescriptiveAnswerButton As System.Windows.Forms.Button
    Friend WithEvents DescriptiveTypeLabel As System.Windows.Forms.Label
    Friend WithEvents DescriptiveAnswerTypeLabel As System.Windows.Forms.Label
    Friend WithEvents QuestionListGroupBox As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Sets the lesson ID from LessonComboBox, loads all five question types for that lesson and
    ''' resets browsing to the first question.
    ''' </summary>
    Friend WithEvents ShowAllQuestionsButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Runs a lookup only when SearchIdTextBox holds non-blank text.
    ''' </summary>
    Friend WithEvents SearchButton As System.Windows.Forms.Button
    Friend WithEvents ShowQuestionsButton As System.Windows.Forms.Button
    Friend WithEvents IdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumberColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuestionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Each tick runs PasteFromClipboard, which writes the clipboard text into the field chosen by
    ''' _maxQuestions.
    ''' </summary>
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents LoadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents FormSizerLight As C1.Win.C1Sizer.C1SizerLight
    ''' <summary>
    ''' Read by UpdateEnabledFromCheckbox only. The form creates no such controls and nothing wires that
    ''' handler, so they stay Nothing.
    ''' </summary>
    Friend FillBlanksSwitchCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' UpdateEnabledFromCheckbox sets Enabled here to match FillBlanksSwitchCheckBox.Checked. If it
    ''' runs while either field is still Nothing, it throws NullReferenceException.
    ''' </summary>
    Friend QuestionTextsComboBox As System.Windows.Forms.ComboBox
End Class
