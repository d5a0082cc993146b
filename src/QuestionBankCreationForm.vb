' Declares the fields and constructor of a Windows Forms window for entering questions into a
' question bank. It has combo boxes and add buttons for university, course, subject and lesson,
' and navigation and save buttons. It has five question panels: multiple choice, true/false,
' matching column, fill in the blanks and descriptive. Each panel has its own number label,
' difficulty, language and university exam controls. It also has a similar-questions grid, a timer
' and a background worker, plus one instance of each master class and a few index and flag fields.
' The constructor must build the controls before any of them is used.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class QuestionBankCreationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        ' Managed cleanup runs only when disposing is True, which is the explicit Dispose call; on
        ' the finalizer path other managed objects may already be finalized and must not be
        ' touched.
        If disposing Then
            ' The container can still be Nothing if no component was ever added to it, so this
            ' check avoids a NullReferenceException.
            If Not (_components Is Nothing) Then
                _components.Dispose()
            End If
        End If
        ' The base call runs on both paths and comes last, so the form's window handle and child
        ' controls are released after the component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach through Handles clauses. Assigning a new control to
    ''' one of these fields moves those handlers to the new instance. Friend scope lets other code
    ''' in the same assembly reach the control directly.
    ''' </summary>
    Friend WithEvents SubjectNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _addSubjectButton As System.Windows.Forms.Button
    Friend WithEvents _group1 As System.Windows.Forms.GroupBox
    Friend WithEvents _addCourseButton As System.Windows.Forms.Button
    Friend WithEvents CourseNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label4 As System.Windows.Forms.Label
    Friend WithEvents _addUniversityButton As System.Windows.Forms.Button
    Friend WithEvents UniversityNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label3 As System.Windows.Forms.Label
    Friend WithEvents _label1 As System.Windows.Forms.Label
    Friend WithEvents _addLessonButton As System.Windows.Forms.Button
    Friend WithEvents _lessonNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label7 As System.Windows.Forms.Label
    Friend WithEvents _label8 As System.Windows.Forms.Label
    Friend WithEvents _group2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Together with the previous, next and first buttons below, this gives four navigation buttons
    ''' beside the new, save and cancel buttons.
    ''' </summary>
    Friend WithEvents _lastButton As System.Windows.Forms.Button
    Friend WithEvents _nextButton As System.Windows.Forms.Button
    Friend WithEvents _previousButton As System.Windows.Forms.Button
    Friend WithEvents _firstButton As System.Windows.Forms.Button
    Friend WithEvents _cancelButton As System.Windows.Forms.Button
    Friend WithEvents _saveButton As System.Windows.Forms.Button
    Friend WithEvents _newButton As System.Windows.Forms.Button
    Friend WithEvents _questionNoTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label9 As System.Windows.Forms.Label
    Friend WithEvents _label6 As System.Windows.Forms.Label
    Friend WithEvents _label11 As System.Windows.Forms.Label
    Friend WithEvents _label10 As System.Windows.Forms.Label
    Friend WithEvents _label2 As System.Windows.Forms.Label
    Friend WithEvents MultipleChoiceAnswerComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label5 As System.Windows.Forms.Label
    Friend WithEvents MultipleChoiceDifficultyComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each question type has its own number label, so the five panels can show numbers separately.
    ''' </summary>
    Friend WithEvents _multipleChoiceQuestionNoLabel As System.Windows.Forms.Label
    Friend WithEvents _trueFalseQuestionNoLabel As System.Windows.Forms.Label
    Friend WithEvents TrueFalseDifficultyComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label15 As System.Windows.Forms.Label
    Friend WithEvents TrueFalseAnswerComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label16 As System.Windows.Forms.Label
    Friend WithEvents _fillInTheBlanksQuestionNoLabel As System.Windows.Forms.Label
    Friend WithEvents FillInTheBlanksDifficultyComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label19 As System.Windows.Forms.Label
    Friend WithEvents _label20 As System.Windows.Forms.Label
    Friend WithEvents _label22 As System.Windows.Forms.Label
    Friend WithEvents _label21 As System.Windows.Forms.Label
    Friend WithEvents MatchingColumnDifficultyComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _matchingColumnQuestionNoLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Matching column and descriptive questions each get a dedicated group box. The other three
    ''' types have only their controls declared here, with no container of their own.
    ''' </summary>
    Friend WithEvents _matchingColumnGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _descriptiveTypeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _descriptiveTypeQuestionNoLabel As System.Windows.Forms.Label
    Friend WithEvents _button42 As System.Windows.Forms.Button
    Friend WithEvents _button50 As System.Windows.Forms.Button
    Friend WithEvents DescriptiveTypeDifficultyComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _label25 As System.Windows.Forms.Label
    Friend WithEvents _label26 As System.Windows.Forms.Label
    Friend WithEvents AnswerBTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AnswerATextBox As System.Windows.Forms.TextBox
    Friend WithEvents MultipleChoiceQuestionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AnswerDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AnswerCTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _trueFalseQuestionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MatchingColumnAnswerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MatchingColumnQuestionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _fillInTheBlanksQuestionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _fillInTheBlanksAnswerTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _descriptiveTypeAnswerTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The university exam combo box and the selected-in-exam check box come as a pair for every
    ''' question type. This pair is repeated across the fields below.
    ''' </summary>
    Friend WithEvents _multipleChoiceUniversityExamComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _multipleChoiceSelectedInExamCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _trueFalseSelectedInExamCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _trueFalseUniversityExamComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents MatchingColumnSelectedInExamCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents MatchingColumnUniversityExamComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _fillInTheBlanksSelectedInExamCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _fillInTheBlanksUniversityExamComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _descriptiveTypeSelectedInExamCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _descriptiveTypeUniversityExamComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _descriptiveTypeQuestionTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Each of the five question types has its own add button for the university exam list, next to
    ''' its exam combo box.
    ''' </summary>
    Friend WithEvents _addMultipleChoiceUniversityExamButton As System.Windows.Forms.Button
    Friend WithEvents _addTrueFalseUniversityButton As System.Windows.Forms.Button
    Friend WithEvents _addMatchingColumnUniversityButton As System.Windows.Forms.Button
    Friend WithEvents _addFillInTheBlanksUniversityButton As System.Windows.Forms.Button
    Friend WithEvents _addDescriptiveTypeUniversityExamButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Remark text boxes exist for multiple choice, true/false, matching column and fill in the
    ''' blanks. The descriptive type has none.
    ''' </summary>
    Friend WithEvents _multipleChoiceRemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label12 As System.Windows.Forms.Label
    Friend WithEvents TrueFalseRemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label13 As System.Windows.Forms.Label
    Friend WithEvents MatchingColumnRemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label14 As System.Windows.Forms.Label
    Friend WithEvents _fillInTheBlanksRemarkTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' There is one language combo box per text field. The four answers, the question and the
    ''' remark each have their own, so one question can mix languages across its fields.
    ''' </summary>
    Friend WithEvents _multipleChoiceAnswerDLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _multipleChoiceAnswerCLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _multipleChoiceAnswerBLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _multipleChoiceAnswerALanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _multipleChoiceQuestionLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _multipleChoiceRemarkLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _trueFalseRemarkLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _trueFalseQuestionLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _matchingColumnRemarkLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _matchingColumnQuestionLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _matchingColumnAnswerLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _fillInTheBlanksRemarkLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _fillInTheBlanksAnswerLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _fillInTheBlanksQuestionLanguageComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The descriptive type has only question and answer language combos, matching its lack of a
    ''' remark box.
    ''' </summary>
    Friend WithEvents _descriptiveQuestionLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _descriptiveAnswerLanguageComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _group3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The grid's two columns are the question id and words matched fields declared further down.
    ''' </summary>
    Friend WithEvents _similarQuestionsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents _captureClipboardCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler can update
    ''' controls without marshalling.
    ''' </summary>
    Friend WithEvents _timer1 As System.Windows.Forms.Timer
    Friend WithEvents _button1 As System.Windows.Forms.Button
    Friend WithEvents _button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' DoWork runs on a thread-pool thread and must not touch these controls. ProgressChanged and
    ''' RunWorkerCompleted are raised back on the thread that started the worker.
    ''' </summary>
    Friend WithEvents _backgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents _showSimilarMatchingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _extractOptionsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _matchSimilarityButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Six auto-similarity check boxes exist, one for each of the suffixes Q, R, A, B, C and D.
    ''' </summary>
    Friend WithEvents _autoSimilarityDCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _autoSimilarityCCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _autoSimilarityBCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _autoSimilarityACheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _autoSimilarityQCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _autoSimilarityRCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents _label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' A free-text box, so any numeric use of its contents has to handle empty or non-numeric
    ''' input.
    ''' </summary>
    Friend WithEvents _similarMatchingTopQuestionNoTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' C1SizerLight from the C1Sizer library resizes and repositions the form's controls in
    ''' proportion when the form changes size.
    ''' </summary>
    Friend WithEvents _sizerLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents _questionIdColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _wordsMatchedColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Paired with the load button below, so a question can be chosen by its id.
    ''' </summary>
    Friend WithEvents _questionIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _loadQuestionButton As System.Windows.Forms.Button

    'For Main University
    Dim _universityMaster As UniversityMasterClass = New UniversityMasterClass
    ''' <summary>
    ''' Field initializers run before the constructor body, so every master object exists before any
    ''' control does. Each form instance owns its own copies.
    ''' </summary>
    Private _courseMaster As CourseMasterClass = New CourseMasterClass
    Private _subjectMaster As SubjectMasterClass = New SubjectMasterClass
    Private _lessonMaster As LessonMasterClass = New LessonMasterClass
    'For QuestionType
    Private _questionTypeMaster As QuestionTypeMasterClass = New QuestionTypeMasterClass
    'For DifficultyLevel
    Private _difficultyLevelMaster As DifficultyLevelMasterClass = New DifficultyLevelMasterClass
    'For Language
    Private _languageMaster As LanguageMasterClass = New LanguageMasterClass
    'Main Class
    Private _questionBank As QuestionBankCreationClass = New QuestionBankCreationClass
    ''' <summary>
    ''' Like the other master objects, it is created once per form and kept for the form's lifetime.
    ''' </summary>
    Private _universityExamMaster As UniversityExamMasterClass = New UniversityExamMasterClass


    ''' <summary>
    ''' Both indexes start at zero. The two have separate names, so they can hold different
    ''' positions.
    ''' </summary>
    Private _currentIndex As Integer = 0
    Private _currentRowIndex As Integer = 0
    ''' <summary>
    ''' Has no initializer, so it takes the Integer default of 0 until assigned.
    ''' </summary>
    Private _lastIndex As Integer
    ''' <summary>
    ''' Starts False, so nothing treated as auto refresh is on when the form opens.
    ''' </summary>
    Private _autoRefreshEnabled As Boolean = False
    ''' <summary>
    ''' Zero means no count is known yet.
    ''' </summary>
    Private _maxQuestions As Integer = 0

    ''' <summary>
    ''' InitializeComponent creates and wires every control. Until it returns, all the WithEvents
    ''' fields are Nothing, so any setup that uses a control must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
