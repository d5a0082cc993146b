Partial Class QuestionBankCreationForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SubjectNameComboBox = New System.Windows.Forms.ComboBox()
        Me.ChapterButton = New System.Windows.Forms.Button()
        Me.SelectionGroupBox = New System.Windows.Forms.GroupBox()
        Me.MaxQuestionsLabel = New System.Windows.Forms.Label()
        Me.MaxQuestionsTextBox = New System.Windows.Forms.TextBox()
        Me.TopicFilterCheckBox = New System.Windows.Forms.CheckBox()
        Me.MarksFilterCheckBox = New System.Windows.Forms.CheckBox()
        Me.LevelFilterCheckBox = New System.Windows.Forms.CheckBox()
        Me.TypeFilterCheckBox = New System.Windows.Forms.CheckBox()
        Me.DifficultyFilterCheckBox = New System.Windows.Forms.CheckBox()
        Me.ChapterFilterCheckBox = New System.Windows.Forms.CheckBox()
        Me.SecondOptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.AutoRefreshCheckBox = New System.Windows.Forms.CheckBox()
        Me.FirstOptionCheckBox = New System.Windows.Forms.CheckBox()
        Me.QuestionTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.LessonButton = New System.Windows.Forms.Button()
        Me.LessonComboBox = New System.Windows.Forms.ComboBox()
        Me.QuestionTypeLabel = New System.Windows.Forms.Label()
        Me.LessonLabel = New System.Windows.Forms.Label()
        Me.SectionButton = New System.Windows.Forms.Button()
        Me.CourseNameComboBox = New System.Windows.Forms.ComboBox()
        Me.ChapterLabel = New System.Windows.Forms.Label()
        Me.ChapterButton2 = New System.Windows.Forms.Button()
        Me.UniversityNameComboBox = New System.Windows.Forms.ComboBox()
        Me.SectionLabel = New System.Windows.Forms.Label()
        Me.ChapterLabel2 = New System.Windows.Forms.Label()
        Me.NavigationGroupBox = New System.Windows.Forms.GroupBox()
        Me.MoreButton = New System.Windows.Forms.Button()
        Me.RecordNumberTextBox = New System.Windows.Forms.TextBox()
        Me.MoveLastButton = New System.Windows.Forms.Button()
        Me.MoveNextButton = New System.Windows.Forms.Button()
        Me.MovePreviousButton = New System.Windows.Forms.Button()
        Me.MoveFirstButton = New System.Windows.Forms.Button()
        Me.EditButton = New System.Windows.Forms.Button()
        Me.DeleteButton = New System.Windows.Forms.Button()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.CreateButton = New System.Windows.Forms.Button()
        Me.AddButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ChoicesFontSizeLabel = New System.Windows.Forms.Label()
        Me.CategoryLabel = New System.Windows.Forms.Label()
        Me.LevelLabel = New System.Windows.Forms.Label()
        Me.DifficultyLabel = New System.Windows.Forms.Label()
        Me.MultipleChoiceAnswerComboBox = New System.Windows.Forms.ComboBox()
        Me.AnswerLabel = New System.Windows.Forms.Label()
        Me.MultipleChoiceDifficultyComboBox = New System.Windows.Forms.ComboBox()
        Me.MultipleChoiceTitleLabel = New System.Windows.Forms.Label()
        Me.MultipleChoiceGroupBox = New System.Windows.Forms.GroupBox()
        Me.HintFontSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.ChoicesFontSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.StatusComboBox = New System.Windows.Forms.ComboBox()
        Me.LevelComboBox = New System.Windows.Forms.ComboBox()
        Me.CategoryComboBox = New System.Windows.Forms.ComboBox()
        Me.ModuleComboBox = New System.Windows.Forms.ComboBox()
        Me.FirstSectionDeleteButton = New System.Windows.Forms.Button()
        Me.FirstSectionEnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.ExplanationTextBox = New System.Windows.Forms.TextBox()
        Me.AnswerDTextBox = New System.Windows.Forms.TextBox()
        Me.AnswerCTextBox = New System.Windows.Forms.TextBox()
        Me.AnswerBTextBox = New System.Windows.Forms.TextBox()
        Me.AnswerATextBox = New System.Windows.Forms.TextBox()
        Me.MultipleChoiceQuestionTextBox = New System.Windows.Forms.TextBox()
        Me.FirstSectionLevelComboBox = New System.Windows.Forms.ComboBox()
        Me.HintFontSizeLabel = New System.Windows.Forms.Label()
        Me.TrueFalseGroupBox = New System.Windows.Forms.GroupBox()
        Me.TrueFalseFontSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.TrueFalseModuleComboBox = New System.Windows.Forms.ComboBox()
        Me.TrueFalseRemarkTextBox = New System.Windows.Forms.TextBox()
        Me.TrueFalseFontSizeLabel = New System.Windows.Forms.Label()
        Me.SecondSectionDeleteButton = New System.Windows.Forms.Button()
        Me.SecondSectionEnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.SecondSectionSubjectComboBox = New System.Windows.Forms.ComboBox()
        Me.TrueFalseTitleLabel = New System.Windows.Forms.Label()
        Me.DifficultyLevelLabel2 = New System.Windows.Forms.Label()
        Me.TrueFalseAnswerComboBox = New System.Windows.Forms.ComboBox()
        Me.MatchingTypeLabel = New System.Windows.Forms.Label()
        Me.TrueFalseDifficultyComboBox = New System.Windows.Forms.ComboBox()
        Me.SecondSectionQuestionTextBox = New System.Windows.Forms.TextBox()
        Me.FillInTheBlanksGroupBox = New System.Windows.Forms.GroupBox()
        Me.FillInTheBlanksFontSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.FillInTheBlanksTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.FillInTheBlanksModuleComboBox = New System.Windows.Forms.ComboBox()
        Me.FourthSectionHintTextBox = New System.Windows.Forms.TextBox()
        Me.FillInTheBlanksFontSizeLabel = New System.Windows.Forms.Label()
        Me.FourthSectionDeleteButton = New System.Windows.Forms.Button()
        Me.FourthSectionEnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.FourthSectionLevelComboBox = New System.Windows.Forms.ComboBox()
        Me.FourthSectionAnswerTextBox = New System.Windows.Forms.TextBox()
        Me.FourthSectionQuestionTextBox = New System.Windows.Forms.TextBox()
        Me.FillInTheBlanksTitleLabel = New System.Windows.Forms.Label()
        Me.FillInTheBlanksDifficultyComboBox = New System.Windows.Forms.ComboBox()
        Me.DifficultyLevelLabel3 = New System.Windows.Forms.Label()
        Me.FillInTheBlanksTypeLabel = New System.Windows.Forms.Label()
        Me.MatchingColumnsTypeLabel = New System.Windows.Forms.Label()
        Me.DifficultyLevelLabel4 = New System.Windows.Forms.Label()
        Me.MatchingColumnDifficultyComboBox = New System.Windows.Forms.ComboBox()
        Me.MatchingTitleLabel = New System.Windows.Forms.Label()
        Me.MatchingColumnsGroupBox = New System.Windows.Forms.GroupBox()
        Me.MatchingFontSizeComboBox = New System.Windows.Forms.ComboBox()
        Me.MatchingModuleComboBox = New System.Windows.Forms.ComboBox()
        Me.MatchingColumnsTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.MatchingColumnRemarkTextBox = New System.Windows.Forms.TextBox()
        Me.MatchingFontSizeLabel = New System.Windows.Forms.Label()
        Me.ThirdSectionDeleteButton = New System.Windows.Forms.Button()
        Me.MatchingColumnSelectedInExamCheckBox = New System.Windows.Forms.CheckBox()
        Me.MatchingColumnUniversityExamComboBox = New System.Windows.Forms.ComboBox()
        Me.MatchingColumnAnswerTextBox = New System.Windows.Forms.TextBox()
        Me.MatchingColumnQuestionTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptiveGroupBox = New System.Windows.Forms.GroupBox()
        Me.DescriptiveModuleComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptiveAnswerTypeComboBox = New System.Windows.Forms.ComboBox()
        Me.FifthSectionDeleteButton = New System.Windows.Forms.Button()
        Me.DescriptiveCheckBox = New System.Windows.Forms.CheckBox()
        Me.DescriptiveCountComboBox = New System.Windows.Forms.ComboBox()
        Me.FifthSectionAnswerTextBox = New System.Windows.Forms.TextBox()
        Me.FifthSectionQuestionTextBox = New System.Windows.Forms.TextBox()
        Me.DescriptiveTitleLabel = New System.Windows.Forms.Label()
        Me.DescriptiveQuestionButton = New System.Windows.Forms.Button()
        Me.DescriptiveAnswerButton = New System.Windows.Forms.Button()
        Me.DescriptiveTypeDifficultyComboBox = New System.Windows.Forms.ComboBox()
        Me.DescriptiveTypeLabel = New System.Windows.Forms.Label()
        Me.DescriptiveAnswerTypeLabel = New System.Windows.Forms.Label()
        Me.QuestionListGroupBox = New System.Windows.Forms.GroupBox()
        Me.SearchIdTextBox = New System.Windows.Forms.TextBox()
        Me.ShowAllQuestionsButton = New System.Windows.Forms.Button()
        Me.SearchButton = New System.Windows.Forms.Button()
        Me.ShowQuestionsButton = New System.Windows.Forms.Button()
        Me.QuestionsGrid = New System.Windows.Forms.DataGridView()
        Me.IdColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumberColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuestionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me._components)
        Me.LoadWorker = New System.ComponentModel.BackgroundWorker()
        Me.FormSizerLight = New C1.Win.C1Sizer.C1SizerLight(Me._components)
        Me.SelectionGroupBox.SuspendLayout()
        Me.NavigationGroupBox.SuspendLayout()
        Me.MultipleChoiceGroupBox.SuspendLayout()
        Me.TrueFalseGroupBox.SuspendLayout()
        Me.FillInTheBlanksGroupBox.SuspendLayout()
        Me.MatchingColumnsGroupBox.SuspendLayout()
        Me.DescriptiveGroupBox.SuspendLayout()
        Me.QuestionListGroupBox.SuspendLayout()
        CType(Me.QuestionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormSizerLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SubjectNameComboBox
        '
        Me.SubjectNameComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SubjectNameComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubjectNameComboBox.FormattingEnabled = True
        Me.SubjectNameComboBox.Location = New System.Drawing.Point(121, 72)
        Me.SubjectNameComboBox.Name = App.StringTable.ReadString(69289)
        Me.SubjectNameComboBox.Size = New System.Drawing.Size(222, 21)
        Me.SubjectNameComboBox.TabIndex = 5
        '
        'ChapterButton
        '
        Me.ChapterButton.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChapterButton.Location = New System.Drawing.Point(350, 70)
        Me.ChapterButton.Name = App.StringTable.ReadString(69262)
        Me.ChapterButton.Size = New System.Drawing.Size(33, 23)
        Me.ChapterButton.TabIndex = 6
        Me.ChapterButton.Text = App.StringTable.ReadString(49985)
        Me.ChapterButton.UseVisualStyleBackColor = True
        '
        'SelectionGroupBox
        '
        Me.SelectionGroupBox.Controls.Add(Me.MaxQuestionsLabel)
        Me.SelectionGroupBox.Controls.Add(Me.MaxQuestionsTextBox)
        Me.SelectionGroupBox.Controls.Add(Me.TopicFilterCheckBox)
        Me.SelectionGroupBox.Controls.Add(Me.MarksFilterCheckBox)
        Me.SelectionGroupBox.Controls.Add(Me.LevelFilterCheckBox)
        Me.SelectionGroupBox.Controls.Add(Me.TypeFilterCheckBox)
        Me.SelectionGroupBox.Controls.Add(Me.DifficultyFilterCheckBox)
        Me.SelectionGroupBox.Controls.Add(Me.ChapterFilterCheckBox)
        Me.SelectionGroupBox.Controls.Add(Me.SecondOptionCheckBox)
        Me.SelectionGroupBox.Controls.Add(Me.AutoRefreshCheckBox)
        Me.SelectionGroupBox.Controls.Add(Me.FirstOptionCheckBox)
        Me.SelectionGroupBox.Controls.Add(Me.QuestionTypeComboBox)
        Me.SelectionGroupBox.Controls.Add(Me.LessonButton)
        Me.SelectionGroupBox.Controls.Add(Me.LessonComboBox)
        Me.SelectionGroupBox.Controls.Add(Me.QuestionTypeLabel)
        Me.SelectionGroupBox.Controls.Add(Me.LessonLabel)
        Me.SelectionGroupBox.Controls.Add(Me.ChapterButton)
        Me.SelectionGroupBox.Controls.Add(Me.SubjectNameComboBox)
        Me.SelectionGroupBox.Controls.Add(Me.SectionButton)
        Me.SelectionGroupBox.Controls.Add(Me.CourseNameComboBox)
        Me.SelectionGroupBox.Controls.Add(Me.ChapterLabel)
        Me.SelectionGroupBox.Controls.Add(Me.ChapterButton2)
        Me.SelectionGroupBox.Controls.Add(Me.UniversityNameComboBox)
        Me.SelectionGroupBox.Controls.Add(Me.SectionLabel)
        Me.SelectionGroupBox.Controls.Add(Me.ChapterLabel2)
        Me.SelectionGroupBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SelectionGroupBox.Location = New System.Drawing.Point(9, 6)
        Me.SelectionGroupBox.Name = App.StringTable.ReadString(45568)
        Me.SelectionGroupBox.Size = New System.Drawing.Size(912, 137)
        Me.SelectionGroupBox.TabIndex = 0
        Me.SelectionGroupBox.TabStop = False
        Me.SelectionGroupBox.Text = App.StringTable.ReadString(101773)
        '
        'MaxQuestionsLabel
        '
        Me.MaxQuestionsLabel.AutoSize = True
        Me.MaxQuestionsLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxQuestionsLabel.Location = New System.Drawing.Point(620, 112)
        Me.MaxQuestionsLabel.Name = App.StringTable.ReadString(101800)
        Me.MaxQuestionsLabel.Size = New System.Drawing.Size(239, 13)
        Me.MaxQuestionsLabel.TabIndex = 46
        Me.MaxQuestionsLabel.Text = App.StringTable.ReadString(101815)
        '
        'MaxQuestionsTextBox
        '
        Me.MaxQuestionsTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaxQuestionsTextBox.Location = New System.Drawing.Point(570, 107)
        Me.MaxQuestionsTextBox.MaxLength = 500
        Me.MaxQuestionsTextBox.Name = App.StringTable.ReadString(101896)
        Me.MaxQuestionsTextBox.Size = New System.Drawing.Size(47, 22)
        Me.MaxQuestionsTextBox.TabIndex = 45
        Me.MaxQuestionsTextBox.Text = App.StringTable.ReadString(64956)
        Me.MaxQuestionsTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TopicFilterCheckBox
        '
        Me.TopicFilterCheckBox.AutoSize = True
        Me.TopicFilterCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopicFilterCheckBox.Location = New System.Drawing.Point(324, 108)
        Me.TopicFilterCheckBox.Name = App.StringTable.ReadString(101951)
        Me.TopicFilterCheckBox.Size = New System.Drawing.Size(35, 17)
        Me.TopicFilterCheckBox.TabIndex = 29
        Me.TopicFilterCheckBox.Text = App.StringTable.ReadString(102010)
        Me.TopicFilterCheckBox.UseVisualStyleBackColor = True
        '
        'MarksFilterCheckBox
        '
        Me.MarksFilterCheckBox.AutoSize = True
        Me.MarksFilterCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MarksFilterCheckBox.Location = New System.Drawing.Point(286, 108)
        Me.MarksFilterCheckBox.Name = App.StringTable.ReadString(102013)
        Me.MarksFilterCheckBox.Size = New System.Drawing.Size(35, 17)
        Me.MarksFilterCheckBox.TabIndex = 28
        Me.MarksFilterCheckBox.Text = App.StringTable.ReadString(61459)
        Me.MarksFilterCheckBox.UseVisualStyleBackColor = True
        '
        'LevelFilterCheckBox
        '
        Me.LevelFilterCheckBox.AutoSize = True
        Me.LevelFilterCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LevelFilterCheckBox.Location = New System.Drawing.Point(246, 108)
        Me.LevelFilterCheckBox.Name = App.StringTable.ReadString(102072)
        Me.LevelFilterCheckBox.Size = New System.Drawing.Size(34, 17)
        Me.LevelFilterCheckBox.TabIndex = 27
        Me.LevelFilterCheckBox.Text = App.StringTable.ReadString(61456)
        Me.LevelFilterCheckBox.UseVisualStyleBackColor = True
        '
        'TypeFilterCheckBox
        '
        Me.TypeFilterCheckBox.AutoSize = True
        Me.TypeFilterCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeFilterCheckBox.Location = New System.Drawing.Point(206, 108)
        Me.TypeFilterCheckBox.Name = App.StringTable.ReadString(102131)
        Me.TypeFilterCheckBox.Size = New System.Drawing.Size(34, 17)
        Me.TypeFilterCheckBox.TabIndex = 26
        Me.TypeFilterCheckBox.Text = App.StringTable.ReadString(61453)
        Me.TypeFilterCheckBox.UseVisualStyleBackColor = True
        '
        'DifficultyFilterCheckBox
        '
        Me.DifficultyFilterCheckBox.AutoSize = True
        Me.DifficultyFilterCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DifficultyFilterCheckBox.Location = New System.Drawing.Point(166, 108)
        Me.DifficultyFilterCheckBox.Name = App.StringTable.ReadString(102190)
        Me.DifficultyFilterCheckBox.Size = New System.Drawing.Size(34, 17)
        Me.DifficultyFilterCheckBox.TabIndex = 25
        Me.DifficultyFilterCheckBox.Text = App.StringTable.ReadString(61450)
        Me.DifficultyFilterCheckBox.UseVisualStyleBackColor = True
        '
        'ChapterFilterCheckBox
        '
        Me.ChapterFilterCheckBox.AutoSize = True
        Me.ChapterFilterCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChapterFilterCheckBox.Location = New System.Drawing.Point(121, 108)
        Me.ChapterFilterCheckBox.Name = App.StringTable.ReadString(102249)
        Me.ChapterFilterCheckBox.Size = New System.Drawing.Size(39, 17)
        Me.ChapterFilterCheckBox.TabIndex = 24
        Me.ChapterFilterCheckBox.Text = App.StringTable.ReadString(60250)
        Me.ChapterFilterCheckBox.UseVisualStyleBackColor = True
        '
        'SecondOptionCheckBox
        '
        Me.SecondOptionCheckBox.AutoSize = True
        Me.SecondOptionCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondOptionCheckBox.Location = New System.Drawing.Point(558, 88)
        Me.SecondOptionCheckBox.Name = App.StringTable.ReadString(102308)
        Me.SecondOptionCheckBox.Size = New System.Drawing.Size(260, 17)
        Me.SecondOptionCheckBox.TabIndex = 23
        Me.SecondOptionCheckBox.Text = App.StringTable.ReadString(102373)
        Me.SecondOptionCheckBox.UseVisualStyleBackColor = True
        '
        'AutoRefreshCheckBox
        '
        Me.AutoRefreshCheckBox.AutoSize = True
        Me.AutoRefreshCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoRefreshCheckBox.Location = New System.Drawing.Point(489, 110)
        Me.AutoRefreshCheckBox.Name = App.StringTable.ReadString(102456)
        Me.AutoRefreshCheckBox.Size = New System.Drawing.Size(87, 17)
        Me.AutoRefreshCheckBox.TabIndex = 22
        Me.AutoRefreshCheckBox.Text = App.StringTable.ReadString(102519)
        Me.AutoRefreshCheckBox.UseVisualStyleBackColor = True
        '
        'FirstOptionCheckBox
        '
        Me.FirstOptionCheckBox.AutoSize = True
        Me.FirstOptionCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstOptionCheckBox.Location = New System.Drawing.Point(558, 70)
        Me.FirstOptionCheckBox.Name = App.StringTable.ReadString(102538)
        Me.FirstOptionCheckBox.Size = New System.Drawing.Size(237, 17)
        Me.FirstOptionCheckBox.TabIndex = 21
        Me.FirstOptionCheckBox.Text = App.StringTable.ReadString(102611)
        Me.FirstOptionCheckBox.UseVisualStyleBackColor = True
        '
        'QuestionTypeComboBox
        '
        Me.QuestionTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QuestionTypeComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuestionTypeComboBox.FormattingEnabled = True
        Me.QuestionTypeComboBox.Location = New System.Drawing.Point(490, 43)
        Me.QuestionTypeComboBox.Name = App.StringTable.ReadString(102684)
        Me.QuestionTypeComboBox.Size = New System.Drawing.Size(372, 21)
        Me.QuestionTypeComboBox.TabIndex = 9
        '
        'LessonButton
        '
        Me.LessonButton.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LessonButton.Location = New System.Drawing.Point(868, 14)
        Me.LessonButton.Name = App.StringTable.ReadString(102715)
        Me.LessonButton.Size = New System.Drawing.Size(33, 23)
        Me.LessonButton.TabIndex = 8
        Me.LessonButton.Text = App.StringTable.ReadString(49985)
        Me.LessonButton.UseVisualStyleBackColor = True
        '
        'LessonComboBox
        '
        Me.LessonComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LessonComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LessonComboBox.FormattingEnabled = True
        Me.LessonComboBox.Location = New System.Drawing.Point(490, 16)
        Me.LessonComboBox.Name = App.StringTable.ReadString(102740)
        Me.LessonComboBox.Size = New System.Drawing.Size(372, 21)
        Me.LessonComboBox.TabIndex = 7
        '
        'QuestionTypeLabel
        '
        Me.QuestionTypeLabel.AutoSize = True
        Me.QuestionTypeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuestionTypeLabel.Location = New System.Drawing.Point(387, 46)
        Me.QuestionTypeLabel.Name = App.StringTable.ReadString(46994)
        Me.QuestionTypeLabel.Size = New System.Drawing.Size(97, 13)
        Me.QuestionTypeLabel.TabIndex = 15
        Me.QuestionTypeLabel.Text = App.StringTable.ReadString(102767)
        '
        'LessonLabel
        '
        Me.LessonLabel.AutoSize = True
        Me.LessonLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LessonLabel.Location = New System.Drawing.Point(393, 19)
        Me.LessonLabel.Name = App.StringTable.ReadString(53142)
        Me.LessonLabel.Size = New System.Drawing.Size(91, 13)
        Me.LessonLabel.TabIndex = 14
        Me.LessonLabel.Text = App.StringTable.ReadString(69345)
        '
        'SectionButton
        '
        Me.SectionButton.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionButton.Location = New System.Drawing.Point(350, 43)
        Me.SectionButton.Name = App.StringTable.ReadString(69150)
        Me.SectionButton.Size = New System.Drawing.Size(33, 23)
        Me.SectionButton.TabIndex = 4
        Me.SectionButton.Text = App.StringTable.ReadString(49985)
        Me.SectionButton.UseVisualStyleBackColor = True
        '
        'CourseNameComboBox
        '
        Me.CourseNameComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CourseNameComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CourseNameComboBox.FormattingEnabled = True
        Me.CourseNameComboBox.Location = New System.Drawing.Point(121, 45)
        Me.CourseNameComboBox.Name = App.StringTable.ReadString(69010)
        Me.CourseNameComboBox.Size = New System.Drawing.Size(222, 21)
        Me.CourseNameComboBox.TabIndex = 3
        '
        'ChapterLabel
        '
        Me.ChapterLabel.AutoSize = True
        Me.ChapterLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChapterLabel.Location = New System.Drawing.Point(25, 75)
        Me.ChapterLabel.Name = App.StringTable.ReadString(42599)
        Me.ChapterLabel.Size = New System.Drawing.Size(94, 13)
        Me.ChapterLabel.TabIndex = 6
        Me.ChapterLabel.Text = App.StringTable.ReadString(69037)
        '
        'ChapterButton2
        '
        Me.ChapterButton2.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChapterButton2.Location = New System.Drawing.Point(350, 16)
        Me.ChapterButton2.Name = App.StringTable.ReadString(49952)
        Me.ChapterButton2.Size = New System.Drawing.Size(33, 23)
        Me.ChapterButton2.TabIndex = 2
        Me.ChapterButton2.Text = App.StringTable.ReadString(49985)
        Me.ChapterButton2.UseVisualStyleBackColor = True
        '
        'UniversityNameComboBox
        '
        Me.UniversityNameComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UniversityNameComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UniversityNameComboBox.FormattingEnabled = True
        Me.UniversityNameComboBox.Items.AddRange(New Object() {App.StringTable.ReadString(102798)})
        Me.UniversityNameComboBox.Location = New System.Drawing.Point(121, 18)
        Me.UniversityNameComboBox.Name = App.StringTable.ReadString(49988)
        Me.UniversityNameComboBox.Size = New System.Drawing.Size(222, 21)
        Me.UniversityNameComboBox.TabIndex = 1
        '
        'SectionLabel
        '
        Me.SectionLabel.AutoSize = True
        Me.SectionLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SectionLabel.Location = New System.Drawing.Point(29, 48)
        Me.SectionLabel.Name = App.StringTable.ReadString(42579)
        Me.SectionLabel.Size = New System.Drawing.Size(90, 13)
        Me.SectionLabel.TabIndex = 2
        Me.SectionLabel.Text = App.StringTable.ReadString(50189)
        '
        'ChapterLabel2
        '
        Me.ChapterLabel2.AutoSize = True
        Me.ChapterLabel2.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChapterLabel2.Location = New System.Drawing.Point(12, 21)
        Me.ChapterLabel2.Name = App.StringTable.ReadString(42543)
        Me.ChapterLabel2.Size = New System.Drawing.Size(107, 13)
        Me.ChapterLabel2.TabIndex = 0
        Me.ChapterLabel2.Text = App.StringTable.ReadString(69372)
        '
        'NavigationGroupBox
        '
        Me.NavigationGroupBox.Controls.Add(Me.MoreButton)
        Me.NavigationGroupBox.Controls.Add(Me.RecordNumberTextBox)
        Me.NavigationGroupBox.Controls.Add(Me.MoveLastButton)
        Me.NavigationGroupBox.Controls.Add(Me.MoveNextButton)
        Me.NavigationGroupBox.Controls.Add(Me.MovePreviousButton)
        Me.NavigationGroupBox.Controls.Add(Me.MoveFirstButton)
        Me.NavigationGroupBox.Controls.Add(Me.EditButton)
        Me.NavigationGroupBox.Controls.Add(Me.DeleteButton)
        Me.NavigationGroupBox.Controls.Add(Me.ExitButton)
        Me.NavigationGroupBox.Controls.Add(Me.ClearButton)
        Me.NavigationGroupBox.Controls.Add(Me.CreateButton)
        Me.NavigationGroupBox.Controls.Add(Me.AddButton)
        Me.NavigationGroupBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NavigationGroupBox.Location = New System.Drawing.Point(4, 471)
        Me.NavigationGroupBox.Name = App.StringTable.ReadString(49822)
        Me.NavigationGroupBox.Size = New System.Drawing.Size(930, 46)
        Me.NavigationGroupBox.TabIndex = 13
        Me.NavigationGroupBox.TabStop = False
        Me.NavigationGroupBox.Text = App.StringTable.ReadString(47233)
        '
        'MoreButton
        '
        Me.MoreButton.Location = New System.Drawing.Point(771, 17)
        Me.MoreButton.Name = App.StringTable.ReadString(102811)
        Me.MoreButton.Size = New System.Drawing.Size(126, 23)
        Me.MoreButton.TabIndex = 12
        Me.MoreButton.Text = App.StringTable.ReadString(102848)
        Me.MoreButton.UseVisualStyleBackColor = True
        '
        'RecordNumberTextBox
        '
        Me.RecordNumberTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecordNumberTextBox.Location = New System.Drawing.Point(74, 20)
        Me.RecordNumberTextBox.MaxLength = 18
        Me.RecordNumberTextBox.Name = App.StringTable.ReadString(60598)
        Me.RecordNumberTextBox.Size = New System.Drawing.Size(57, 20)
        Me.RecordNumberTextBox.TabIndex = 9
        Me.RecordNumberTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MoveLastButton
        '
        Me.MoveLastButton.BackgroundImage = App.Resources.MoveLast
        Me.MoveLastButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MoveLastButton.Location = New System.Drawing.Point(181, 18)
        Me.MoveLastButton.Name = App.StringTable.ReadString(60709)
        Me.MoveLastButton.Size = New System.Drawing.Size(37, 23)
        Me.MoveLastButton.TabIndex = 11
        Me.MoveLastButton.UseVisualStyleBackColor = True
        '
        'MoveNextButton
        '
        Me.MoveNextButton.BackgroundImage = App.Resources.MoveNext
        Me.MoveNextButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MoveNextButton.Location = New System.Drawing.Point(137, 18)
        Me.MoveNextButton.Name = App.StringTable.ReadString(60724)
        Me.MoveNextButton.Size = New System.Drawing.Size(38, 23)
        Me.MoveNextButton.TabIndex = 10
        Me.MoveNextButton.UseVisualStyleBackColor = True
        '
        'MovePreviousButton
        '
        Me.MovePreviousButton.BackgroundImage = App.Resources.MovePrevious
        Me.MovePreviousButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MovePreviousButton.Location = New System.Drawing.Point(39, 18)
        Me.MovePreviousButton.Name = App.StringTable.ReadString(60739)
        Me.MovePreviousButton.Size = New System.Drawing.Size(29, 23)
        Me.MovePreviousButton.TabIndex = 8
        Me.MovePreviousButton.UseVisualStyleBackColor = True
        '
        'MoveFirstButton
        '
        Me.MoveFirstButton.BackgroundImage = App.Resources.MoveFirst
        Me.MoveFirstButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.MoveFirstButton.Location = New System.Drawing.Point(6, 18)
        Me.MoveFirstButton.Name = App.StringTable.ReadString(60762)
        Me.MoveFirstButton.Size = New System.Drawing.Size(31, 23)
        Me.MoveFirstButton.TabIndex = 7
        Me.MoveFirstButton.UseVisualStyleBackColor = True
        '
        'EditButton
        '
        Me.EditButton.Enabled = False
        Me.EditButton.Location = New System.Drawing.Point(391, 18)
        Me.EditButton.Name = App.StringTable.ReadString(47248)
        Me.EditButton.Size = New System.Drawing.Size(69, 23)
        Me.EditButton.TabIndex = 2
        Me.EditButton.Text = App.StringTable.ReadString(47263)
        Me.EditButton.UseVisualStyleBackColor = True
        '
        'DeleteButton
        '
        Me.DeleteButton.Enabled = False
        Me.DeleteButton.Location = New System.Drawing.Point(461, 18)
        Me.DeleteButton.Name = App.StringTable.ReadString(45715)
        Me.DeleteButton.Size = New System.Drawing.Size(67, 23)
        Me.DeleteButton.TabIndex = 3
        Me.DeleteButton.Text = App.StringTable.ReadString(45734)
        Me.DeleteButton.UseVisualStyleBackColor = True
        Me.DeleteButton.Visible = False
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(685, 18)
        Me.ExitButton.Name = App.StringTable.ReadString(45587)
        Me.ExitButton.Size = New System.Drawing.Size(71, 23)
        Me.ExitButton.TabIndex = 6
        Me.ExitButton.Text = App.StringTable.ReadString(45602)
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'ClearButton
        '
        Me.ClearButton.Location = New System.Drawing.Point(600, 18)
        Me.ClearButton.Name = App.StringTable.ReadString(45749)
        Me.ClearButton.Size = New System.Drawing.Size(83, 23)
        Me.ClearButton.TabIndex = 5
        Me.ClearButton.Text = App.StringTable.ReadString(45768)
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'CreateButton
        '
        Me.CreateButton.Location = New System.Drawing.Point(528, 18)
        Me.CreateButton.Name = App.StringTable.ReadString(47274)
        Me.CreateButton.Size = New System.Drawing.Size(71, 23)
        Me.CreateButton.TabIndex = 4
        Me.CreateButton.Text = App.StringTable.ReadString(47289)
        Me.CreateButton.UseVisualStyleBackColor = True
        '
        'AddButton
        '
        Me.AddButton.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddButton.Location = New System.Drawing.Point(324, 18)
        Me.AddButton.Name = App.StringTable.ReadString(47300)
        Me.AddButton.Size = New System.Drawing.Size(66, 23)
        Me.AddButton.TabIndex = 1
        Me.AddButton.Text = App.StringTable.ReadString(47313)
        Me.AddButton.UseVisualStyleBackColor = True
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(25, 175)
        Me.StatusLabel.Name = App.StringTable.ReadString(61068)
        Me.StatusLabel.Size = New System.Drawing.Size(68, 13)
        Me.StatusLabel.TabIndex = 7
        Me.StatusLabel.Text = App.StringTable.ReadString(60844)
        '
        'ChoicesFontSizeLabel
        '
        Me.ChoicesFontSizeLabel.AutoSize = True
        Me.ChoicesFontSizeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChoicesFontSizeLabel.Location = New System.Drawing.Point(25, 215)
        Me.ChoicesFontSizeLabel.Name = App.StringTable.ReadString(46960)
        Me.ChoicesFontSizeLabel.Size = New System.Drawing.Size(69, 13)
        Me.ChoicesFontSizeLabel.TabIndex = 8
        Me.ChoicesFontSizeLabel.Text = App.StringTable.ReadString(60930)
        '
        'CategoryLabel
        '
        Me.CategoryLabel.AutoSize = True
        Me.CategoryLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryLabel.Location = New System.Drawing.Point(25, 98)
        Me.CategoryLabel.Name = App.StringTable.ReadString(95917)
        Me.CategoryLabel.Size = New System.Drawing.Size(68, 13)
        Me.CategoryLabel.TabIndex = 11
        Me.CategoryLabel.Text = App.StringTable.ReadString(102881)
        '
        'LevelLabel
        '
        Me.LevelLabel.AutoSize = True
        Me.LevelLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LevelLabel.Location = New System.Drawing.Point(25, 138)
        Me.LevelLabel.Name = App.StringTable.ReadString(61114)
        Me.LevelLabel.Size = New System.Drawing.Size(68, 13)
        Me.LevelLabel.TabIndex = 12
        Me.LevelLabel.Text = App.StringTable.ReadString(102902)
        '
        'DifficultyLabel
        '
        Me.DifficultyLabel.AutoSize = True
        Me.DifficultyLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DifficultyLabel.Location = New System.Drawing.Point(6, 247)
        Me.DifficultyLabel.Name = App.StringTable.ReadString(42561)
        Me.DifficultyLabel.Size = New System.Drawing.Size(101, 13)
        Me.DifficultyLabel.TabIndex = 18
        Me.DifficultyLabel.Text = App.StringTable.ReadString(102923)
        '
        'MultipleChoiceAnswerComboBox
        '
        Me.MultipleChoiceAnswerComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MultipleChoiceAnswerComboBox.Enabled = False
        Me.MultipleChoiceAnswerComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultipleChoiceAnswerComboBox.FormattingEnabled = True
        Me.MultipleChoiceAnswerComboBox.Items.AddRange(New Object() {App.StringTable.ReadString(61450), App.StringTable.ReadString(61453), App.StringTable.ReadString(61456), App.StringTable.ReadString(61459)})
        Me.MultipleChoiceAnswerComboBox.Location = New System.Drawing.Point(113, 244)
        Me.MultipleChoiceAnswerComboBox.Name = App.StringTable.ReadString(102956)
        Me.MultipleChoiceAnswerComboBox.Size = New System.Drawing.Size(129, 21)
        Me.MultipleChoiceAnswerComboBox.TabIndex = 18
        '
        'AnswerLabel
        '
        Me.AnswerLabel.AutoSize = True
        Me.AnswerLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnswerLabel.Location = New System.Drawing.Point(255, 247)
        Me.AnswerLabel.Name = App.StringTable.ReadString(42743)
        Me.AnswerLabel.Size = New System.Drawing.Size(90, 13)
        Me.AnswerLabel.TabIndex = 20
        Me.AnswerLabel.Text = App.StringTable.ReadString(103007)
        '
        'MultipleChoiceDifficultyComboBox
        '
        Me.MultipleChoiceDifficultyComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MultipleChoiceDifficultyComboBox.Enabled = False
        Me.MultipleChoiceDifficultyComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultipleChoiceDifficultyComboBox.FormattingEnabled = True
        Me.MultipleChoiceDifficultyComboBox.Location = New System.Drawing.Point(345, 244)
        Me.MultipleChoiceDifficultyComboBox.Name = App.StringTable.ReadString(103040)
        Me.MultipleChoiceDifficultyComboBox.Size = New System.Drawing.Size(151, 21)
        Me.MultipleChoiceDifficultyComboBox.TabIndex = 19
        '
        'MultipleChoiceTitleLabel
        '
        Me.MultipleChoiceTitleLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultipleChoiceTitleLabel.Location = New System.Drawing.Point(9, 22)
        Me.MultipleChoiceTitleLabel.Name = App.StringTable.ReadString(103109)
        Me.MultipleChoiceTitleLabel.Size = New System.Drawing.Size(85, 54)
        Me.MultipleChoiceTitleLabel.TabIndex = 38
        Me.MultipleChoiceTitleLabel.Text = App.StringTable.ReadString(103164)
        Me.MultipleChoiceTitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MultipleChoiceGroupBox
        '
        Me.MultipleChoiceGroupBox.Controls.Add(Me.HintFontSizeComboBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.ChoicesFontSizeComboBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.StatusComboBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.LevelComboBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.CategoryComboBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.ModuleComboBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.FirstSectionDeleteButton)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.FirstSectionEnabledCheckBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.ExplanationTextBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.AnswerDTextBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.AnswerCTextBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.AnswerBTextBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.AnswerATextBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.MultipleChoiceQuestionTextBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.MultipleChoiceTitleLabel)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.FirstSectionLevelComboBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.MultipleChoiceDifficultyComboBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.AnswerLabel)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.MultipleChoiceAnswerComboBox)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.DifficultyLabel)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.LevelLabel)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.HintFontSizeLabel)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.CategoryLabel)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.ChoicesFontSizeLabel)
        Me.MultipleChoiceGroupBox.Controls.Add(Me.StatusLabel)
        Me.MultipleChoiceGroupBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultipleChoiceGroupBox.Location = New System.Drawing.Point(10, 149)
        Me.MultipleChoiceGroupBox.Name = App.StringTable.ReadString(103229)
        Me.MultipleChoiceGroupBox.Size = New System.Drawing.Size(910, 313)
        Me.MultipleChoiceGroupBox.TabIndex = 12
        Me.MultipleChoiceGroupBox.TabStop = False
        Me.MultipleChoiceGroupBox.Text = App.StringTable.ReadString(103288)
        '
        'HintFontSizeComboBox
        '
        Me.HintFontSizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HintFontSizeComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintFontSizeComboBox.FormattingEnabled = True
        Me.HintFontSizeComboBox.Location = New System.Drawing.Point(99, 270)
        Me.HintFontSizeComboBox.Name = App.StringTable.ReadString(103345)
        Me.HintFontSizeComboBox.Size = New System.Drawing.Size(143, 21)
        Me.HintFontSizeComboBox.TabIndex = 44
        '
        'ChoicesFontSizeComboBox
        '
        Me.ChoicesFontSizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChoicesFontSizeComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChoicesFontSizeComboBox.FormattingEnabled = True
        Me.ChoicesFontSizeComboBox.Location = New System.Drawing.Point(100, 207)
        Me.ChoicesFontSizeComboBox.Name = App.StringTable.ReadString(103424)
        Me.ChoicesFontSizeComboBox.Size = New System.Drawing.Size(143, 21)
        Me.ChoicesFontSizeComboBox.TabIndex = 43
        '
        'StatusComboBox
        '
        Me.StatusComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.StatusComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusComboBox.FormattingEnabled = True
        Me.StatusComboBox.Location = New System.Drawing.Point(99, 167)
        Me.StatusComboBox.Name = App.StringTable.ReadString(103505)
        Me.StatusComboBox.Size = New System.Drawing.Size(143, 21)
        Me.StatusComboBox.TabIndex = 42
        '
        'LevelComboBox
        '
        Me.LevelComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LevelComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LevelComboBox.FormattingEnabled = True
        Me.LevelComboBox.Location = New System.Drawing.Point(100, 130)
        Me.LevelComboBox.Name = App.StringTable.ReadString(103586)
        Me.LevelComboBox.Size = New System.Drawing.Size(143, 21)
        Me.LevelComboBox.TabIndex = 41
        '
        'CategoryComboBox
        '
        Me.CategoryComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CategoryComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CategoryComboBox.FormattingEnabled = True
        Me.CategoryComboBox.Location = New System.Drawing.Point(100, 90)
        Me.CategoryComboBox.Name = App.StringTable.ReadString(103667)
        Me.CategoryComboBox.Size = New System.Drawing.Size(143, 21)
        Me.CategoryComboBox.TabIndex = 40
        '
        'ModuleComboBox
        '
        Me.ModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ModuleComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModuleComboBox.FormattingEnabled = True
        Me.ModuleComboBox.Location = New System.Drawing.Point(100, 19)
        Me.ModuleComboBox.Name = App.StringTable.ReadString(103748)
        Me.ModuleComboBox.Size = New System.Drawing.Size(143, 21)
        Me.ModuleComboBox.TabIndex = 39
        '
        'FirstSectionDeleteButton
        '
        Me.FirstSectionDeleteButton.Enabled = False
        Me.FirstSectionDeleteButton.Location = New System.Drawing.Point(871, 243)
        Me.FirstSectionDeleteButton.Name = App.StringTable.ReadString(103815)
        Me.FirstSectionDeleteButton.Size = New System.Drawing.Size(26, 23)
        Me.FirstSectionDeleteButton.TabIndex = 22
        Me.FirstSectionDeleteButton.Text = App.StringTable.ReadString(49985)
        Me.FirstSectionDeleteButton.UseVisualStyleBackColor = True
        '
        'FirstSectionEnabledCheckBox
        '
        Me.FirstSectionEnabledCheckBox.AutoSize = True
        Me.FirstSectionEnabledCheckBox.Enabled = False
        Me.FirstSectionEnabledCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstSectionEnabledCheckBox.Location = New System.Drawing.Point(502, 247)
        Me.FirstSectionEnabledCheckBox.Name = App.StringTable.ReadString(103892)
        Me.FirstSectionEnabledCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.FirstSectionEnabledCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.FirstSectionEnabledCheckBox.TabIndex = 20
        Me.FirstSectionEnabledCheckBox.Text = App.StringTable.ReadString(103975)
        Me.FirstSectionEnabledCheckBox.UseVisualStyleBackColor = True
        '
        'ExplanationTextBox
        '
        Me.ExplanationTextBox.Enabled = False
        Me.ExplanationTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExplanationTextBox.Location = New System.Drawing.Point(249, 269)
        Me.ExplanationTextBox.MaxLength = 1000
        Me.ExplanationTextBox.Multiline = True
        Me.ExplanationTextBox.Name = App.StringTable.ReadString(104020)
        Me.ExplanationTextBox.Size = New System.Drawing.Size(653, 35)
        Me.ExplanationTextBox.TabIndex = 23
        '
        'AnswerDTextBox
        '
        Me.AnswerDTextBox.Enabled = False
        Me.AnswerDTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnswerDTextBox.Location = New System.Drawing.Point(249, 203)
        Me.AnswerDTextBox.MaxLength = 500
        Me.AnswerDTextBox.Multiline = True
        Me.AnswerDTextBox.Name = App.StringTable.ReadString(104071)
        Me.AnswerDTextBox.Size = New System.Drawing.Size(653, 35)
        Me.AnswerDTextBox.TabIndex = 17
        '
        'AnswerCTextBox
        '
        Me.AnswerCTextBox.Enabled = False
        Me.AnswerCTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnswerCTextBox.Location = New System.Drawing.Point(249, 164)
        Me.AnswerCTextBox.MaxLength = 500
        Me.AnswerCTextBox.Multiline = True
        Me.AnswerCTextBox.Name = App.StringTable.ReadString(104092)
        Me.AnswerCTextBox.Size = New System.Drawing.Size(653, 35)
        Me.AnswerCTextBox.TabIndex = 16
        '
        'AnswerBTextBox
        '
        Me.AnswerBTextBox.Enabled = False
        Me.AnswerBTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnswerBTextBox.Location = New System.Drawing.Point(249, 126)
        Me.AnswerBTextBox.MaxLength = 500
        Me.AnswerBTextBox.Multiline = True
        Me.AnswerBTextBox.Name = App.StringTable.ReadString(104113)
        Me.AnswerBTextBox.Size = New System.Drawing.Size(653, 35)
        Me.AnswerBTextBox.TabIndex = 15
        '
        'AnswerATextBox
        '
        Me.AnswerATextBox.Enabled = False
        Me.AnswerATextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnswerATextBox.Location = New System.Drawing.Point(249, 87)
        Me.AnswerATextBox.MaxLength = 500
        Me.AnswerATextBox.Multiline = True
        Me.AnswerATextBox.Name = App.StringTable.ReadString(104134)
        Me.AnswerATextBox.Size = New System.Drawing.Size(653, 35)
        Me.AnswerATextBox.TabIndex = 14
        '
        'MultipleChoiceQuestionTextBox
        '
        Me.MultipleChoiceQuestionTextBox.Enabled = False
        Me.MultipleChoiceQuestionTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(104155), 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultipleChoiceQuestionTextBox.Location = New System.Drawing.Point(249, 17)
        Me.MultipleChoiceQuestionTextBox.MaxLength = 1000
        Me.MultipleChoiceQuestionTextBox.Multiline = True
        Me.MultipleChoiceQuestionTextBox.Name = App.StringTable.ReadString(104170)
        Me.MultipleChoiceQuestionTextBox.Size = New System.Drawing.Size(655, 66)
        Me.MultipleChoiceQuestionTextBox.TabIndex = 13
        '
        'FirstSectionLevelComboBox
        '
        Me.FirstSectionLevelComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FirstSectionLevelComboBox.Enabled = False
        Me.FirstSectionLevelComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirstSectionLevelComboBox.FormattingEnabled = True
        Me.FirstSectionLevelComboBox.Location = New System.Drawing.Point(672, 244)
        Me.FirstSectionLevelComboBox.Name = App.StringTable.ReadString(104221)
        Me.FirstSectionLevelComboBox.Size = New System.Drawing.Size(195, 21)
        Me.FirstSectionLevelComboBox.TabIndex = 21
        '
        'HintFontSizeLabel
        '
        Me.HintFontSizeLabel.AutoSize = True
        Me.HintFontSizeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintFontSizeLabel.Location = New System.Drawing.Point(36, 273)
        Me.HintFontSizeLabel.Name = App.StringTable.ReadString(95314)
        Me.HintFontSizeLabel.Size = New System.Drawing.Size(58, 13)
        Me.HintFontSizeLabel.TabIndex = 8
        Me.HintFontSizeLabel.Text = App.StringTable.ReadString(66571)
        '
        'TrueFalseGroupBox
        '
        Me.TrueFalseGroupBox.Controls.Add(Me.TrueFalseFontSizeComboBox)
        Me.TrueFalseGroupBox.Controls.Add(Me.TrueFalseModuleComboBox)
        Me.TrueFalseGroupBox.Controls.Add(Me.TrueFalseRemarkTextBox)
        Me.TrueFalseGroupBox.Controls.Add(Me.TrueFalseFontSizeLabel)
        Me.TrueFalseGroupBox.Controls.Add(Me.SecondSectionDeleteButton)
        Me.TrueFalseGroupBox.Controls.Add(Me.SecondSectionEnabledCheckBox)
        Me.TrueFalseGroupBox.Controls.Add(Me.SecondSectionSubjectComboBox)
        Me.TrueFalseGroupBox.Controls.Add(Me.TrueFalseTitleLabel)
        Me.TrueFalseGroupBox.Controls.Add(Me.DifficultyLevelLabel2)
        Me.TrueFalseGroupBox.Controls.Add(Me.TrueFalseAnswerComboBox)
        Me.TrueFalseGroupBox.Controls.Add(Me.MatchingTypeLabel)
        Me.TrueFalseGroupBox.Controls.Add(Me.TrueFalseDifficultyComboBox)
        Me.TrueFalseGroupBox.Controls.Add(Me.SecondSectionQuestionTextBox)
        Me.TrueFalseGroupBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrueFalseGroupBox.Location = New System.Drawing.Point(7, 410)
        Me.TrueFalseGroupBox.Name = App.StringTable.ReadString(104288)
        Me.TrueFalseGroupBox.Size = New System.Drawing.Size(910, 286)
        Me.TrueFalseGroupBox.TabIndex = 12
        Me.TrueFalseGroupBox.TabStop = False
        Me.TrueFalseGroupBox.Text = App.StringTable.ReadString(104337)
        Me.TrueFalseGroupBox.Visible = False
        '
        'TrueFalseFontSizeComboBox
        '
        Me.TrueFalseFontSizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrueFalseFontSizeComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrueFalseFontSizeComboBox.FormattingEnabled = True
        Me.TrueFalseFontSizeComboBox.Location = New System.Drawing.Point(99, 258)
        Me.TrueFalseFontSizeComboBox.Name = App.StringTable.ReadString(104384)
        Me.TrueFalseFontSizeComboBox.Size = New System.Drawing.Size(143, 21)
        Me.TrueFalseFontSizeComboBox.TabIndex = 48
        '
        'TrueFalseModuleComboBox
        '
        Me.TrueFalseModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrueFalseModuleComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrueFalseModuleComboBox.FormattingEnabled = True
        Me.TrueFalseModuleComboBox.Location = New System.Drawing.Point(104, 22)
        Me.TrueFalseModuleComboBox.Name = App.StringTable.ReadString(104437)
        Me.TrueFalseModuleComboBox.Size = New System.Drawing.Size(143, 21)
        Me.TrueFalseModuleComboBox.TabIndex = 47
        '
        'TrueFalseRemarkTextBox
        '
        Me.TrueFalseRemarkTextBox.Enabled = False
        Me.TrueFalseRemarkTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrueFalseRemarkTextBox.Location = New System.Drawing.Point(259, 255)
        Me.TrueFalseRemarkTextBox.MaxLength = 1000
        Me.TrueFalseRemarkTextBox.Multiline = True
        Me.TrueFalseRemarkTextBox.Name = App.StringTable.ReadString(104494)
        Me.TrueFalseRemarkTextBox.Size = New System.Drawing.Size(643, 24)
        Me.TrueFalseRemarkTextBox.TabIndex = 19
        '
        'TrueFalseFontSizeLabel
        '
        Me.TrueFalseFontSizeLabel.AutoSize = True
        Me.TrueFalseFontSizeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrueFalseFontSizeLabel.Location = New System.Drawing.Point(36, 261)
        Me.TrueFalseFontSizeLabel.Name = App.StringTable.ReadString(97790)
        Me.TrueFalseFontSizeLabel.Size = New System.Drawing.Size(58, 13)
        Me.TrueFalseFontSizeLabel.TabIndex = 46
        Me.TrueFalseFontSizeLabel.Text = App.StringTable.ReadString(66571)
        '
        'SecondSectionDeleteButton
        '
        Me.SecondSectionDeleteButton.Enabled = False
        Me.SecondSectionDeleteButton.Location = New System.Drawing.Point(878, 228)
        Me.SecondSectionDeleteButton.Name = App.StringTable.ReadString(104535)
        Me.SecondSectionDeleteButton.Size = New System.Drawing.Size(26, 23)
        Me.SecondSectionDeleteButton.TabIndex = 18
        Me.SecondSectionDeleteButton.Text = App.StringTable.ReadString(49985)
        Me.SecondSectionDeleteButton.UseVisualStyleBackColor = True
        '
        'SecondSectionEnabledCheckBox
        '
        Me.SecondSectionEnabledCheckBox.AutoSize = True
        Me.SecondSectionEnabledCheckBox.Enabled = False
        Me.SecondSectionEnabledCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondSectionEnabledCheckBox.Location = New System.Drawing.Point(513, 232)
        Me.SecondSectionEnabledCheckBox.Name = App.StringTable.ReadString(104594)
        Me.SecondSectionEnabledCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SecondSectionEnabledCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.SecondSectionEnabledCheckBox.TabIndex = 16
        Me.SecondSectionEnabledCheckBox.Text = App.StringTable.ReadString(103975)
        Me.SecondSectionEnabledCheckBox.UseVisualStyleBackColor = True
        '
        'SecondSectionSubjectComboBox
        '
        Me.SecondSectionSubjectComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SecondSectionSubjectComboBox.Enabled = False
        Me.SecondSectionSubjectComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondSectionSubjectComboBox.FormattingEnabled = True
        Me.SecondSectionSubjectComboBox.Location = New System.Drawing.Point(679, 229)
        Me.SecondSectionSubjectComboBox.Name = App.StringTable.ReadString(104667)
        Me.SecondSectionSubjectComboBox.Size = New System.Drawing.Size(197, 21)
        Me.SecondSectionSubjectComboBox.TabIndex = 17
        '
        'TrueFalseTitleLabel
        '
        Me.TrueFalseTitleLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrueFalseTitleLabel.Location = New System.Drawing.Point(9, 22)
        Me.TrueFalseTitleLabel.Name = App.StringTable.ReadString(104724)
        Me.TrueFalseTitleLabel.Size = New System.Drawing.Size(85, 54)
        Me.TrueFalseTitleLabel.TabIndex = 38
        Me.TrueFalseTitleLabel.Text = App.StringTable.ReadString(103164)
        Me.TrueFalseTitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DifficultyLevelLabel2
        '
        Me.DifficultyLevelLabel2.AutoSize = True
        Me.DifficultyLevelLabel2.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DifficultyLevelLabel2.Location = New System.Drawing.Point(265, 233)
        Me.DifficultyLevelLabel2.Name = App.StringTable.ReadString(104769)
        Me.DifficultyLevelLabel2.Size = New System.Drawing.Size(90, 13)
        Me.DifficultyLevelLabel2.TabIndex = 20
        Me.DifficultyLevelLabel2.Text = App.StringTable.ReadString(103007)
        '
        'TrueFalseAnswerComboBox
        '
        Me.TrueFalseAnswerComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrueFalseAnswerComboBox.Enabled = False
        Me.TrueFalseAnswerComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrueFalseAnswerComboBox.FormattingEnabled = True
        Me.TrueFalseAnswerComboBox.Items.AddRange(New Object() {App.StringTable.ReadString(104784), App.StringTable.ReadString(104793)})
        Me.TrueFalseAnswerComboBox.Location = New System.Drawing.Point(99, 232)
        Me.TrueFalseAnswerComboBox.Name = App.StringTable.ReadString(104804)
        Me.TrueFalseAnswerComboBox.Size = New System.Drawing.Size(143, 21)
        Me.TrueFalseAnswerComboBox.TabIndex = 14
        '
        'MatchingTypeLabel
        '
        Me.MatchingTypeLabel.AutoSize = True
        Me.MatchingTypeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingTypeLabel.Location = New System.Drawing.Point(38, 235)
        Me.MatchingTypeLabel.Name = App.StringTable.ReadString(104845)
        Me.MatchingTypeLabel.Size = New System.Drawing.Size(56, 13)
        Me.MatchingTypeLabel.TabIndex = 18
        Me.MatchingTypeLabel.Text = App.StringTable.ReadString(104860)
        '
        'TrueFalseDifficultyComboBox
        '
        Me.TrueFalseDifficultyComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TrueFalseDifficultyComboBox.Enabled = False
        Me.TrueFalseDifficultyComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrueFalseDifficultyComboBox.FormattingEnabled = True
        Me.TrueFalseDifficultyComboBox.Location = New System.Drawing.Point(356, 230)
        Me.TrueFalseDifficultyComboBox.Name = App.StringTable.ReadString(104877)
        Me.TrueFalseDifficultyComboBox.Size = New System.Drawing.Size(151, 21)
        Me.TrueFalseDifficultyComboBox.TabIndex = 15
        '
        'SecondSectionQuestionTextBox
        '
        Me.SecondSectionQuestionTextBox.Enabled = False
        Me.SecondSectionQuestionTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecondSectionQuestionTextBox.Location = New System.Drawing.Point(259, 17)
        Me.SecondSectionQuestionTextBox.MaxLength = 1000
        Me.SecondSectionQuestionTextBox.Multiline = True
        Me.SecondSectionQuestionTextBox.Name = App.StringTable.ReadString(104936)
        Me.SecondSectionQuestionTextBox.Size = New System.Drawing.Size(643, 203)
        Me.SecondSectionQuestionTextBox.TabIndex = 13
        '
        'FillInTheBlanksGroupBox
        '
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FillInTheBlanksFontSizeComboBox)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FillInTheBlanksTypeComboBox)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FillInTheBlanksModuleComboBox)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FourthSectionHintTextBox)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FillInTheBlanksFontSizeLabel)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FourthSectionDeleteButton)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FourthSectionEnabledCheckBox)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FourthSectionLevelComboBox)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FourthSectionAnswerTextBox)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FourthSectionQuestionTextBox)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FillInTheBlanksTitleLabel)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FillInTheBlanksDifficultyComboBox)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.DifficultyLevelLabel3)
        Me.FillInTheBlanksGroupBox.Controls.Add(Me.FillInTheBlanksTypeLabel)
        Me.FillInTheBlanksGroupBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FillInTheBlanksGroupBox.Location = New System.Drawing.Point(72, 225)
        Me.FillInTheBlanksGroupBox.Name = App.StringTable.ReadString(104977)
        Me.FillInTheBlanksGroupBox.Size = New System.Drawing.Size(937, 286)
        Me.FillInTheBlanksGroupBox.TabIndex = 12
        Me.FillInTheBlanksGroupBox.TabStop = False
        Me.FillInTheBlanksGroupBox.Text = App.StringTable.ReadString(105038)
        Me.FillInTheBlanksGroupBox.Visible = False
        '
        'FillInTheBlanksFontSizeComboBox
        '
        Me.FillInTheBlanksFontSizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FillInTheBlanksFontSizeComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FillInTheBlanksFontSizeComboBox.FormattingEnabled = True
        Me.FillInTheBlanksFontSizeComboBox.Location = New System.Drawing.Point(128, 259)
        Me.FillInTheBlanksFontSizeComboBox.Name = App.StringTable.ReadString(105101)
        Me.FillInTheBlanksFontSizeComboBox.Size = New System.Drawing.Size(143, 21)
        Me.FillInTheBlanksFontSizeComboBox.TabIndex = 57
        '
        'FillInTheBlanksTypeComboBox
        '
        Me.FillInTheBlanksTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FillInTheBlanksTypeComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FillInTheBlanksTypeComboBox.FormattingEnabled = True
        Me.FillInTheBlanksTypeComboBox.Location = New System.Drawing.Point(128, 201)
        Me.FillInTheBlanksTypeComboBox.Name = App.StringTable.ReadString(105166)
        Me.FillInTheBlanksTypeComboBox.Size = New System.Drawing.Size(143, 21)
        Me.FillInTheBlanksTypeComboBox.TabIndex = 56
        '
        'FillInTheBlanksModuleComboBox
        '
        Me.FillInTheBlanksModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FillInTheBlanksModuleComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FillInTheBlanksModuleComboBox.FormattingEnabled = True
        Me.FillInTheBlanksModuleComboBox.Location = New System.Drawing.Point(124, 19)
        Me.FillInTheBlanksModuleComboBox.Name = App.StringTable.ReadString(105231)
        Me.FillInTheBlanksModuleComboBox.Size = New System.Drawing.Size(143, 21)
        Me.FillInTheBlanksModuleComboBox.TabIndex = 55
        '
        'FourthSectionHintTextBox
        '
        Me.FourthSectionHintTextBox.Enabled = False
        Me.FourthSectionHintTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthSectionHintTextBox.Location = New System.Drawing.Point(277, 257)
        Me.FourthSectionHintTextBox.MaxLength = 500
        Me.FourthSectionHintTextBox.Multiline = True
        Me.FourthSectionHintTextBox.Name = App.StringTable.ReadString(105300)
        Me.FourthSectionHintTextBox.Size = New System.Drawing.Size(653, 24)
        Me.FourthSectionHintTextBox.TabIndex = 19
        '
        'FillInTheBlanksFontSizeLabel
        '
        Me.FillInTheBlanksFontSizeLabel.AutoSize = True
        Me.FillInTheBlanksFontSizeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FillInTheBlanksFontSizeLabel.Location = New System.Drawing.Point(37, 261)
        Me.FillInTheBlanksFontSizeLabel.Name = App.StringTable.ReadString(105351)
        Me.FillInTheBlanksFontSizeLabel.Size = New System.Drawing.Size(58, 13)
        Me.FillInTheBlanksFontSizeLabel.TabIndex = 54
        Me.FillInTheBlanksFontSizeLabel.Text = App.StringTable.ReadString(66571)
        '
        'FourthSectionDeleteButton
        '
        Me.FourthSectionDeleteButton.Enabled = False
        Me.FourthSectionDeleteButton.Location = New System.Drawing.Point(898, 231)
        Me.FourthSectionDeleteButton.Name = App.StringTable.ReadString(105366)
        Me.FourthSectionDeleteButton.Size = New System.Drawing.Size(26, 23)
        Me.FourthSectionDeleteButton.TabIndex = 18
        Me.FourthSectionDeleteButton.Text = App.StringTable.ReadString(49985)
        Me.FourthSectionDeleteButton.UseVisualStyleBackColor = True
        '
        'FourthSectionEnabledCheckBox
        '
        Me.FourthSectionEnabledCheckBox.AutoSize = True
        Me.FourthSectionEnabledCheckBox.Enabled = False
        Me.FourthSectionEnabledCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthSectionEnabledCheckBox.Location = New System.Drawing.Point(486, 235)
        Me.FourthSectionEnabledCheckBox.Name = App.StringTable.ReadString(105437)
        Me.FourthSectionEnabledCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.FourthSectionEnabledCheckBox.Size = New System.Drawing.Size(183, 17)
        Me.FourthSectionEnabledCheckBox.TabIndex = 16
        Me.FourthSectionEnabledCheckBox.Text = App.StringTable.ReadString(105522)
        Me.FourthSectionEnabledCheckBox.UseVisualStyleBackColor = True
        '
        'FourthSectionLevelComboBox
        '
        Me.FourthSectionLevelComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FourthSectionLevelComboBox.Enabled = False
        Me.FourthSectionLevelComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthSectionLevelComboBox.FormattingEnabled = True
        Me.FourthSectionLevelComboBox.Location = New System.Drawing.Point(681, 232)
        Me.FourthSectionLevelComboBox.Name = App.StringTable.ReadString(105575)
        Me.FourthSectionLevelComboBox.Size = New System.Drawing.Size(207, 21)
        Me.FourthSectionLevelComboBox.TabIndex = 17
        '
        'FourthSectionAnswerTextBox
        '
        Me.FourthSectionAnswerTextBox.Enabled = False
        Me.FourthSectionAnswerTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthSectionAnswerTextBox.Location = New System.Drawing.Point(277, 199)
        Me.FourthSectionAnswerTextBox.MaxLength = 50
        Me.FourthSectionAnswerTextBox.Multiline = True
        Me.FourthSectionAnswerTextBox.Name = App.StringTable.ReadString(105644)
        Me.FourthSectionAnswerTextBox.Size = New System.Drawing.Size(652, 28)
        Me.FourthSectionAnswerTextBox.TabIndex = 14
        '
        'FourthSectionQuestionTextBox
        '
        Me.FourthSectionQuestionTextBox.Enabled = False
        Me.FourthSectionQuestionTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FourthSectionQuestionTextBox.Location = New System.Drawing.Point(277, 21)
        Me.FourthSectionQuestionTextBox.MaxLength = 1000
        Me.FourthSectionQuestionTextBox.Multiline = True
        Me.FourthSectionQuestionTextBox.Name = App.StringTable.ReadString(105693)
        Me.FourthSectionQuestionTextBox.Size = New System.Drawing.Size(652, 173)
        Me.FourthSectionQuestionTextBox.TabIndex = 13
        '
        'FillInTheBlanksTitleLabel
        '
        Me.FillInTheBlanksTitleLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FillInTheBlanksTitleLabel.Location = New System.Drawing.Point(9, 22)
        Me.FillInTheBlanksTitleLabel.Name = App.StringTable.ReadString(105746)
        Me.FillInTheBlanksTitleLabel.Size = New System.Drawing.Size(85, 54)
        Me.FillInTheBlanksTitleLabel.TabIndex = 38
        Me.FillInTheBlanksTitleLabel.Text = App.StringTable.ReadString(103164)
        Me.FillInTheBlanksTitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FillInTheBlanksDifficultyComboBox
        '
        Me.FillInTheBlanksDifficultyComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FillInTheBlanksDifficultyComboBox.Enabled = False
        Me.FillInTheBlanksDifficultyComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FillInTheBlanksDifficultyComboBox.FormattingEnabled = True
        Me.FillInTheBlanksDifficultyComboBox.Location = New System.Drawing.Point(277, 231)
        Me.FillInTheBlanksDifficultyComboBox.Name = App.StringTable.ReadString(105803)
        Me.FillInTheBlanksDifficultyComboBox.Size = New System.Drawing.Size(188, 21)
        Me.FillInTheBlanksDifficultyComboBox.TabIndex = 15
        '
        'DifficultyLevelLabel3
        '
        Me.DifficultyLevelLabel3.AutoSize = True
        Me.DifficultyLevelLabel3.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DifficultyLevelLabel3.Location = New System.Drawing.Point(181, 234)
        Me.DifficultyLevelLabel3.Name = App.StringTable.ReadString(105874)
        Me.DifficultyLevelLabel3.Size = New System.Drawing.Size(90, 13)
        Me.DifficultyLevelLabel3.TabIndex = 20
        Me.DifficultyLevelLabel3.Text = App.StringTable.ReadString(103007)
        '
        'FillInTheBlanksTypeLabel
        '
        Me.FillInTheBlanksTypeLabel.AutoSize = True
        Me.FillInTheBlanksTypeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FillInTheBlanksTypeLabel.Location = New System.Drawing.Point(32, 205)
        Me.FillInTheBlanksTypeLabel.Name = App.StringTable.ReadString(105889)
        Me.FillInTheBlanksTypeLabel.Size = New System.Drawing.Size(56, 13)
        Me.FillInTheBlanksTypeLabel.TabIndex = 18
        Me.FillInTheBlanksTypeLabel.Text = App.StringTable.ReadString(104860)
        '
        'MatchingColumnsTypeLabel
        '
        Me.MatchingColumnsTypeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingColumnsTypeLabel.Location = New System.Drawing.Point(1, 131)
        Me.MatchingColumnsTypeLabel.Name = App.StringTable.ReadString(105904)
        Me.MatchingColumnsTypeLabel.Size = New System.Drawing.Size(92, 52)
        Me.MatchingColumnsTypeLabel.TabIndex = 18
        Me.MatchingColumnsTypeLabel.Text = App.StringTable.ReadString(105919)
        Me.MatchingColumnsTypeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DifficultyLevelLabel4
        '
        Me.DifficultyLevelLabel4.AutoSize = True
        Me.DifficultyLevelLabel4.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DifficultyLevelLabel4.Location = New System.Drawing.Point(150, 234)
        Me.DifficultyLevelLabel4.Name = App.StringTable.ReadString(105954)
        Me.DifficultyLevelLabel4.Size = New System.Drawing.Size(90, 13)
        Me.DifficultyLevelLabel4.TabIndex = 15
        Me.DifficultyLevelLabel4.Text = App.StringTable.ReadString(103007)
        '
        'MatchingColumnDifficultyComboBox
        '
        Me.MatchingColumnDifficultyComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MatchingColumnDifficultyComboBox.Enabled = False
        Me.MatchingColumnDifficultyComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingColumnDifficultyComboBox.FormattingEnabled = True
        Me.MatchingColumnDifficultyComboBox.Location = New System.Drawing.Point(245, 231)
        Me.MatchingColumnDifficultyComboBox.Name = App.StringTable.ReadString(105969)
        Me.MatchingColumnDifficultyComboBox.Size = New System.Drawing.Size(211, 21)
        Me.MatchingColumnDifficultyComboBox.TabIndex = 15
        '
        'MatchingTitleLabel
        '
        Me.MatchingTitleLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingTitleLabel.Location = New System.Drawing.Point(9, 22)
        Me.MatchingTitleLabel.Name = App.StringTable.ReadString(106038)
        Me.MatchingTitleLabel.Size = New System.Drawing.Size(85, 54)
        Me.MatchingTitleLabel.TabIndex = 38
        Me.MatchingTitleLabel.Text = App.StringTable.ReadString(103164)
        Me.MatchingTitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MatchingColumnsGroupBox
        '
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingFontSizeComboBox)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingModuleComboBox)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingColumnsTypeComboBox)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingColumnRemarkTextBox)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingFontSizeLabel)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.ThirdSectionDeleteButton)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingColumnSelectedInExamCheckBox)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingColumnUniversityExamComboBox)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingColumnAnswerTextBox)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingTitleLabel)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingColumnDifficultyComboBox)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.DifficultyLevelLabel4)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingColumnsTypeLabel)
        Me.MatchingColumnsGroupBox.Controls.Add(Me.MatchingColumnQuestionTextBox)
        Me.MatchingColumnsGroupBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingColumnsGroupBox.Location = New System.Drawing.Point(37, 260)
        Me.MatchingColumnsGroupBox.Name = App.StringTable.ReadString(106093)
        Me.MatchingColumnsGroupBox.Size = New System.Drawing.Size(913, 286)
        Me.MatchingColumnsGroupBox.TabIndex = 12
        Me.MatchingColumnsGroupBox.TabStop = False
        Me.MatchingColumnsGroupBox.Text = App.StringTable.ReadString(106152)
        Me.MatchingColumnsGroupBox.Visible = False
        '
        'MatchingFontSizeComboBox
        '
        Me.MatchingFontSizeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MatchingFontSizeComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingFontSizeComboBox.FormattingEnabled = True
        Me.MatchingFontSizeComboBox.Location = New System.Drawing.Point(95, 257)
        Me.MatchingFontSizeComboBox.Name = App.StringTable.ReadString(106209)
        Me.MatchingFontSizeComboBox.Size = New System.Drawing.Size(143, 21)
        Me.MatchingFontSizeComboBox.TabIndex = 51
        '
        'MatchingModuleComboBox
        '
        Me.MatchingModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MatchingModuleComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingModuleComboBox.FormattingEnabled = True
        Me.MatchingModuleComboBox.Location = New System.Drawing.Point(100, 21)
        Me.MatchingModuleComboBox.Name = App.StringTable.ReadString(106272)
        Me.MatchingModuleComboBox.Size = New System.Drawing.Size(143, 21)
        Me.MatchingModuleComboBox.TabIndex = 50
        '
        'MatchingColumnsTypeComboBox
        '
        Me.MatchingColumnsTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MatchingColumnsTypeComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingColumnsTypeComboBox.FormattingEnabled = True
        Me.MatchingColumnsTypeComboBox.Items.AddRange(New Object() {App.StringTable.ReadString(104784), App.StringTable.ReadString(104793)})
        Me.MatchingColumnsTypeComboBox.Location = New System.Drawing.Point(100, 132)
        Me.MatchingColumnsTypeComboBox.Name = App.StringTable.ReadString(106339)
        Me.MatchingColumnsTypeComboBox.Size = New System.Drawing.Size(143, 21)
        Me.MatchingColumnsTypeComboBox.TabIndex = 49
        '
        'MatchingColumnRemarkTextBox
        '
        Me.MatchingColumnRemarkTextBox.Enabled = False
        Me.MatchingColumnRemarkTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingColumnRemarkTextBox.Location = New System.Drawing.Point(242, 256)
        Me.MatchingColumnRemarkTextBox.MaxLength = 1000
        Me.MatchingColumnRemarkTextBox.Multiline = True
        Me.MatchingColumnRemarkTextBox.Name = App.StringTable.ReadString(106402)
        Me.MatchingColumnRemarkTextBox.Size = New System.Drawing.Size(653, 24)
        Me.MatchingColumnRemarkTextBox.TabIndex = 19
        '
        'MatchingFontSizeLabel
        '
        Me.MatchingFontSizeLabel.AutoSize = True
        Me.MatchingFontSizeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingFontSizeLabel.Location = New System.Drawing.Point(32, 260)
        Me.MatchingFontSizeLabel.Name = App.StringTable.ReadString(106453)
        Me.MatchingFontSizeLabel.Size = New System.Drawing.Size(58, 13)
        Me.MatchingFontSizeLabel.TabIndex = 48
        Me.MatchingFontSizeLabel.Text = App.StringTable.ReadString(66571)
        '
        'ThirdSectionDeleteButton
        '
        Me.ThirdSectionDeleteButton.Enabled = False
        Me.ThirdSectionDeleteButton.Location = New System.Drawing.Point(870, 229)
        Me.ThirdSectionDeleteButton.Name = App.StringTable.ReadString(106468)
        Me.ThirdSectionDeleteButton.Size = New System.Drawing.Size(26, 23)
        Me.ThirdSectionDeleteButton.TabIndex = 18
        Me.ThirdSectionDeleteButton.Text = App.StringTable.ReadString(49985)
        Me.ThirdSectionDeleteButton.UseVisualStyleBackColor = True
        '
        'MatchingColumnSelectedInExamCheckBox
        '
        Me.MatchingColumnSelectedInExamCheckBox.AutoSize = True
        Me.MatchingColumnSelectedInExamCheckBox.Enabled = False
        Me.MatchingColumnSelectedInExamCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingColumnSelectedInExamCheckBox.Location = New System.Drawing.Point(462, 234)
        Me.MatchingColumnSelectedInExamCheckBox.Name = App.StringTable.ReadString(106537)
        Me.MatchingColumnSelectedInExamCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.MatchingColumnSelectedInExamCheckBox.Size = New System.Drawing.Size(183, 17)
        Me.MatchingColumnSelectedInExamCheckBox.TabIndex = 16
        Me.MatchingColumnSelectedInExamCheckBox.Text = App.StringTable.ReadString(105522)
        Me.MatchingColumnSelectedInExamCheckBox.UseVisualStyleBackColor = True
        '
        'MatchingColumnUniversityExamComboBox
        '
        Me.MatchingColumnUniversityExamComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MatchingColumnUniversityExamComboBox.Enabled = False
        Me.MatchingColumnUniversityExamComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingColumnUniversityExamComboBox.FormattingEnabled = True
        Me.MatchingColumnUniversityExamComboBox.Location = New System.Drawing.Point(651, 231)
        Me.MatchingColumnUniversityExamComboBox.Name = App.StringTable.ReadString(106620)
        Me.MatchingColumnUniversityExamComboBox.Size = New System.Drawing.Size(213, 21)
        Me.MatchingColumnUniversityExamComboBox.TabIndex = 17
        '
        'MatchingColumnAnswerTextBox
        '
        Me.MatchingColumnAnswerTextBox.Enabled = False
        Me.MatchingColumnAnswerTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingColumnAnswerTextBox.Location = New System.Drawing.Point(245, 131)
        Me.MatchingColumnAnswerTextBox.MaxLength = 1000
        Me.MatchingColumnAnswerTextBox.Multiline = True
        Me.MatchingColumnAnswerTextBox.Name = App.StringTable.ReadString(106687)
        Me.MatchingColumnAnswerTextBox.Size = New System.Drawing.Size(657, 95)
        Me.MatchingColumnAnswerTextBox.TabIndex = 14
        '
        'MatchingColumnQuestionTextBox
        '
        Me.MatchingColumnQuestionTextBox.Enabled = False
        Me.MatchingColumnQuestionTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MatchingColumnQuestionTextBox.Location = New System.Drawing.Point(245, 21)
        Me.MatchingColumnQuestionTextBox.MaxLength = 1000
        Me.MatchingColumnQuestionTextBox.Multiline = True
        Me.MatchingColumnQuestionTextBox.Name = App.StringTable.ReadString(106734)
        Me.MatchingColumnQuestionTextBox.Size = New System.Drawing.Size(657, 105)
        Me.MatchingColumnQuestionTextBox.TabIndex = 13
        '
        'DescriptiveGroupBox
        '
        Me.DescriptiveGroupBox.Controls.Add(Me.DescriptiveModuleComboBox)
        Me.DescriptiveGroupBox.Controls.Add(Me.DescriptiveAnswerTypeComboBox)
        Me.DescriptiveGroupBox.Controls.Add(Me.FifthSectionDeleteButton)
        Me.DescriptiveGroupBox.Controls.Add(Me.DescriptiveCheckBox)
        Me.DescriptiveGroupBox.Controls.Add(Me.DescriptiveCountComboBox)
        Me.DescriptiveGroupBox.Controls.Add(Me.FifthSectionAnswerTextBox)
        Me.DescriptiveGroupBox.Controls.Add(Me.FifthSectionQuestionTextBox)
        Me.DescriptiveGroupBox.Controls.Add(Me.DescriptiveTitleLabel)
        Me.DescriptiveGroupBox.Controls.Add(Me.DescriptiveQuestionButton)
        Me.DescriptiveGroupBox.Controls.Add(Me.DescriptiveAnswerButton)
        Me.DescriptiveGroupBox.Controls.Add(Me.DescriptiveTypeDifficultyComboBox)
        Me.DescriptiveGroupBox.Controls.Add(Me.DescriptiveTypeLabel)
        Me.DescriptiveGroupBox.Controls.Add(Me.DescriptiveAnswerTypeLabel)
        Me.DescriptiveGroupBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptiveGroupBox.Location = New System.Drawing.Point(49, 149)
        Me.DescriptiveGroupBox.Name = App.StringTable.ReadString(106785)
        Me.DescriptiveGroupBox.Size = New System.Drawing.Size(952, 273)
        Me.DescriptiveGroupBox.TabIndex = 12
        Me.DescriptiveGroupBox.TabStop = False
        Me.DescriptiveGroupBox.Text = App.StringTable.ReadString(106846)
        Me.DescriptiveGroupBox.Visible = False
        '
        'DescriptiveModuleComboBox
        '
        Me.DescriptiveModuleComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DescriptiveModuleComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptiveModuleComboBox.FormattingEnabled = True
        Me.DescriptiveModuleComboBox.Location = New System.Drawing.Point(100, 20)
        Me.DescriptiveModuleComboBox.Name = App.StringTable.ReadString(106905)
        Me.DescriptiveModuleComboBox.Size = New System.Drawing.Size(143, 21)
        Me.DescriptiveModuleComboBox.TabIndex = 61
        '
        'DescriptiveAnswerTypeComboBox
        '
        Me.DescriptiveAnswerTypeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DescriptiveAnswerTypeComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptiveAnswerTypeComboBox.FormattingEnabled = True
        Me.DescriptiveAnswerTypeComboBox.Items.AddRange(New Object() {App.StringTable.ReadString(104784), App.StringTable.ReadString(104793)})
        Me.DescriptiveAnswerTypeComboBox.Location = New System.Drawing.Point(100, 131)
        Me.DescriptiveAnswerTypeComboBox.Name = App.StringTable.ReadString(106966)
        Me.DescriptiveAnswerTypeComboBox.Size = New System.Drawing.Size(143, 21)
        Me.DescriptiveAnswerTypeComboBox.TabIndex = 60
        '
        'FifthSectionDeleteButton
        '
        Me.FifthSectionDeleteButton.Enabled = False
        Me.FifthSectionDeleteButton.Location = New System.Drawing.Point(901, 243)
        Me.FifthSectionDeleteButton.Name = App.StringTable.ReadString(107023)
        Me.FifthSectionDeleteButton.Size = New System.Drawing.Size(44, 29)
        Me.FifthSectionDeleteButton.TabIndex = 59
        Me.FifthSectionDeleteButton.Text = App.StringTable.ReadString(49985)
        Me.FifthSectionDeleteButton.UseVisualStyleBackColor = True
        '
        'DescriptiveCheckBox
        '
        Me.DescriptiveCheckBox.AutoSize = True
        Me.DescriptiveCheckBox.Enabled = False
        Me.DescriptiveCheckBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptiveCheckBox.Location = New System.Drawing.Point(446, 248)
        Me.DescriptiveCheckBox.Name = App.StringTable.ReadString(107102)
        Me.DescriptiveCheckBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DescriptiveCheckBox.Size = New System.Drawing.Size(187, 17)
        Me.DescriptiveCheckBox.TabIndex = 16
        Me.DescriptiveCheckBox.Text = App.StringTable.ReadString(107187)
        Me.DescriptiveCheckBox.UseVisualStyleBackColor = True
        '
        'DescriptiveCountComboBox
        '
        Me.DescriptiveCountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DescriptiveCountComboBox.Enabled = False
        Me.DescriptiveCountComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptiveCountComboBox.FormattingEnabled = True
        Me.DescriptiveCountComboBox.Location = New System.Drawing.Point(657, 245)
        Me.DescriptiveCountComboBox.Name = App.StringTable.ReadString(107242)
        Me.DescriptiveCountComboBox.Size = New System.Drawing.Size(233, 24)
        Me.DescriptiveCountComboBox.TabIndex = 17
        '
        'FifthSectionAnswerTextBox
        '
        Me.FifthSectionAnswerTextBox.Enabled = False
        Me.FifthSectionAnswerTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthSectionAnswerTextBox.Location = New System.Drawing.Point(246, 131)
        Me.FifthSectionAnswerTextBox.MaxLength = 4000
        Me.FifthSectionAnswerTextBox.Multiline = True
        Me.FifthSectionAnswerTextBox.Name = App.StringTable.ReadString(107311)
        Me.FifthSectionAnswerTextBox.Size = New System.Drawing.Size(644, 109)
        Me.FifthSectionAnswerTextBox.TabIndex = 14
        '
        'FifthSectionQuestionTextBox
        '
        Me.FifthSectionQuestionTextBox.Enabled = False
        Me.FifthSectionQuestionTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FifthSectionQuestionTextBox.Location = New System.Drawing.Point(246, 18)
        Me.FifthSectionQuestionTextBox.MaxLength = 4000
        Me.FifthSectionQuestionTextBox.Multiline = True
        Me.FifthSectionQuestionTextBox.Name = App.StringTable.ReadString(107360)
        Me.FifthSectionQuestionTextBox.Size = New System.Drawing.Size(644, 109)
        Me.FifthSectionQuestionTextBox.TabIndex = 13
        '
        'DescriptiveTitleLabel
        '
        Me.DescriptiveTitleLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptiveTitleLabel.Location = New System.Drawing.Point(9, 22)
        Me.DescriptiveTitleLabel.Name = App.StringTable.ReadString(107413)
        Me.DescriptiveTitleLabel.Size = New System.Drawing.Size(85, 54)
        Me.DescriptiveTitleLabel.TabIndex = 38
        Me.DescriptiveTitleLabel.Text = App.StringTable.ReadString(103164)
        Me.DescriptiveTitleLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DescriptiveQuestionButton
        '
        Me.DescriptiveQuestionButton.Location = New System.Drawing.Point(901, 18)
        Me.DescriptiveQuestionButton.Name = App.StringTable.ReadString(107468)
        Me.DescriptiveQuestionButton.Size = New System.Drawing.Size(45, 33)
        Me.DescriptiveQuestionButton.TabIndex = 36
        Me.DescriptiveQuestionButton.Text = App.StringTable.ReadString(49985)
        Me.DescriptiveQuestionButton.UseVisualStyleBackColor = True
        Me.DescriptiveQuestionButton.Visible = False
        '
        'DescriptiveAnswerButton
        '
        Me.DescriptiveAnswerButton.Location = New System.Drawing.Point(900, 57)
        Me.DescriptiveAnswerButton.Name = App.StringTable.ReadString(107485)
        Me.DescriptiveAnswerButton.Size = New System.Drawing.Size(45, 33)
        Me.DescriptiveAnswerButton.TabIndex = 28
        Me.DescriptiveAnswerButton.Text = App.StringTable.ReadString(49985)
        Me.DescriptiveAnswerButton.UseVisualStyleBackColor = True
        Me.DescriptiveAnswerButton.Visible = False
        '
        'DescriptiveTypeDifficultyComboBox
        '
        Me.DescriptiveTypeDifficultyComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DescriptiveTypeDifficultyComboBox.Enabled = False
        Me.DescriptiveTypeDifficultyComboBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptiveTypeDifficultyComboBox.FormattingEnabled = True
        Me.DescriptiveTypeDifficultyComboBox.Location = New System.Drawing.Point(246, 246)
        Me.DescriptiveTypeDifficultyComboBox.Name = App.StringTable.ReadString(107502)
        Me.DescriptiveTypeDifficultyComboBox.Size = New System.Drawing.Size(183, 24)
        Me.DescriptiveTypeDifficultyComboBox.TabIndex = 15
        '
        'DescriptiveTypeLabel
        '
        Me.DescriptiveTypeLabel.AutoSize = True
        Me.DescriptiveTypeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptiveTypeLabel.Location = New System.Drawing.Point(154, 249)
        Me.DescriptiveTypeLabel.Name = App.StringTable.ReadString(107573)
        Me.DescriptiveTypeLabel.Size = New System.Drawing.Size(90, 13)
        Me.DescriptiveTypeLabel.TabIndex = 20
        Me.DescriptiveTypeLabel.Text = App.StringTable.ReadString(103007)
        '
        'DescriptiveAnswerTypeLabel
        '
        Me.DescriptiveAnswerTypeLabel.AutoSize = True
        Me.DescriptiveAnswerTypeLabel.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DescriptiveAnswerTypeLabel.Location = New System.Drawing.Point(36, 129)
        Me.DescriptiveAnswerTypeLabel.Name = App.StringTable.ReadString(97546)
        Me.DescriptiveAnswerTypeLabel.Size = New System.Drawing.Size(56, 13)
        Me.DescriptiveAnswerTypeLabel.TabIndex = 18
        Me.DescriptiveAnswerTypeLabel.Text = App.StringTable.ReadString(104860)
        '
        'QuestionListGroupBox
        '
        Me.QuestionListGroupBox.Controls.Add(Me.SearchIdTextBox)
        Me.QuestionListGroupBox.Controls.Add(Me.ShowAllQuestionsButton)
        Me.QuestionListGroupBox.Controls.Add(Me.SearchButton)
        Me.QuestionListGroupBox.Controls.Add(Me.ShowQuestionsButton)
        Me.QuestionListGroupBox.Controls.Add(Me.QuestionsGrid)
        Me.QuestionListGroupBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuestionListGroupBox.Location = New System.Drawing.Point(925, 6)
        Me.QuestionListGroupBox.Name = App.StringTable.ReadString(50155)
        Me.QuestionListGroupBox.Size = New System.Drawing.Size(344, 615)
        Me.QuestionListGroupBox.TabIndex = 14
        Me.QuestionListGroupBox.TabStop = False
        Me.QuestionListGroupBox.Text = App.StringTable.ReadString(107588)
        '
        'SearchIdTextBox
        '
        Me.SearchIdTextBox.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchIdTextBox.Location = New System.Drawing.Point(19, 587)
        Me.SearchIdTextBox.MaxLength = 18
        Me.SearchIdTextBox.Name = App.StringTable.ReadString(107627)
        Me.SearchIdTextBox.Size = New System.Drawing.Size(145, 20)
        Me.SearchIdTextBox.TabIndex = 50
        Me.SearchIdTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ShowAllQuestionsButton
        '
        Me.ShowAllQuestionsButton.Location = New System.Drawing.Point(170, 555)
        Me.ShowAllQuestionsButton.Name = App.StringTable.ReadString(44909)
        Me.ShowAllQuestionsButton.Size = New System.Drawing.Size(164, 23)
        Me.ShowAllQuestionsButton.TabIndex = 13
        Me.ShowAllQuestionsButton.Text = App.StringTable.ReadString(107654)
        Me.ShowAllQuestionsButton.UseVisualStyleBackColor = True
        '
        'SearchButton
        '
        Me.SearchButton.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchButton.Location = New System.Drawing.Point(170, 584)
        Me.SearchButton.Name = App.StringTable.ReadString(107669)
        Me.SearchButton.Size = New System.Drawing.Size(164, 25)
        Me.SearchButton.TabIndex = 49
        Me.SearchButton.Text = App.StringTable.ReadString(107700)
        Me.SearchButton.UseVisualStyleBackColor = True
        '
        'ShowQuestionsButton
        '
        Me.ShowQuestionsButton.Location = New System.Drawing.Point(19, 555)
        Me.ShowQuestionsButton.Name = App.StringTable.ReadString(107727)
        Me.ShowQuestionsButton.Size = New System.Drawing.Size(145, 23)
        Me.ShowQuestionsButton.TabIndex = 12
        Me.ShowQuestionsButton.Text = App.StringTable.ReadString(107742)
        Me.ShowQuestionsButton.UseVisualStyleBackColor = True
        '
        'QuestionsGrid
        '
        Me.QuestionsGrid.AllowUserToAddRows = False
        Me.QuestionsGrid.AllowUserToDeleteRows = False
        Me.QuestionsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Blue
        Me.QuestionsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.QuestionsGrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.QuestionsGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(242, Byte), Integer))
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuestionsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.QuestionsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.QuestionsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IdColumn, Me.NumberColumn, Me.QuestionColumn})
        Me.QuestionsGrid.Location = New System.Drawing.Point(10, 17)
        Me.QuestionsGrid.MultiSelect = False
        Me.QuestionsGrid.Name = App.StringTable.ReadString(107753)
        Me.QuestionsGrid.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuestionsGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.QuestionsGrid.RowHeadersVisible = False
        Me.QuestionsGrid.RowHeadersWidth = 40
        DataGridViewCellStyle4.Font = New System.Drawing.Font(App.StringTable.ReadString(42135), 7.0!)
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuestionsGrid.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.QuestionsGrid.RowTemplate.ReadOnly = True
        Me.QuestionsGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuestionsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.QuestionsGrid.Size = New System.Drawing.Size(324, 532)
        Me.QuestionsGrid.TabIndex = 12
        '
        'IdColumn
        '
        Me.IdColumn.HeaderText = App.StringTable.ReadString(107798)
        Me.IdColumn.MinimumWidth = 60
        Me.IdColumn.Name = App.StringTable.ReadString(107809)
        Me.IdColumn.ReadOnly = True
        Me.IdColumn.Visible = False
        Me.IdColumn.Width = 60
        '
        'NumberColumn
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.NumberColumn.DefaultCellStyle = DataGridViewCellStyle5
        Me.NumberColumn.HeaderText = App.StringTable.ReadString(107836)
        Me.NumberColumn.MinimumWidth = 50
        Me.NumberColumn.Name = App.StringTable.ReadString(107847)
        Me.NumberColumn.ReadOnly = True
        Me.NumberColumn.Width = 50
        '
        'QuestionColumn
        '
        Me.QuestionColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.QuestionColumn.HeaderText = App.StringTable.ReadString(46431)
        Me.QuestionColumn.MinimumWidth = 100
        Me.QuestionColumn.Name = App.StringTable.ReadString(72968)
        Me.QuestionColumn.ReadOnly = True
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 50
        '
        'FormSizerLight
        '
        Me.FormSizerLight.SetAutoResize(Me, True)
        '
        'QuestionBankCreationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1281, 633)
        Me.Controls.Add(Me.NavigationGroupBox)
        Me.Controls.Add(Me.MultipleChoiceGroupBox)
        Me.Controls.Add(Me.QuestionListGroupBox)
        Me.Controls.Add(Me.SelectionGroupBox)
        Me.Controls.Add(Me.TrueFalseGroupBox)
        Me.Controls.Add(Me.FillInTheBlanksGroupBox)
        Me.Controls.Add(Me.MatchingColumnsGroupBox)
        Me.Controls.Add(Me.DescriptiveGroupBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(1, 2)
        Me.Name = App.StringTable.ReadString(107878)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = App.StringTable.ReadString(75259)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.SelectionGroupBox.ResumeLayout(False)
        Me.SelectionGroupBox.PerformLayout()
        Me.NavigationGroupBox.ResumeLayout(False)
        Me.NavigationGroupBox.PerformLayout()
        Me.MultipleChoiceGroupBox.ResumeLayout(False)
        Me.MultipleChoiceGroupBox.PerformLayout()
        Me.TrueFalseGroupBox.ResumeLayout(False)
        Me.TrueFalseGroupBox.PerformLayout()
        Me.FillInTheBlanksGroupBox.ResumeLayout(False)
        Me.FillInTheBlanksGroupBox.PerformLayout()
        Me.MatchingColumnsGroupBox.ResumeLayout(False)
        Me.MatchingColumnsGroupBox.PerformLayout()
        Me.DescriptiveGroupBox.ResumeLayout(False)
        Me.DescriptiveGroupBox.PerformLayout()
        Me.QuestionListGroupBox.ResumeLayout(False)
        Me.QuestionListGroupBox.PerformLayout()
        CType(Me.QuestionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormSizerLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
