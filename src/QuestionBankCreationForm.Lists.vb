' Fills the form's lookup combo boxes from tables in the shared App.Database.DataSet. Each binder
' first calls a select method on a master object, then reads a table from the DataSet by a name
' taken from App.StringTable. It then binds that table to one or more combo boxes. The university,
' course, subject and lesson lists form a chain: each child binder reads its parent box's
' SelectedValue and passes it to its master's ID property before selecting, so binders must run
' parent first. Question types and difficulty levels are standalone lists, and each difficulty
' binder repeats the same select before binding its own box.
Partial Public Class QuestionBankCreationForm
    Inherits System.Windows.Forms.Form

#Region " Class Level Variables "
#End Region

    ''' <summary>
    ''' WithEvents lets any handler on these boxes declared with a Handles clause attach
    ''' automatically each time the field is assigned.
    ''' </summary>
    Friend WithEvents QuestionTypeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LessonComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FirstSectionLevelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SecondSectionSubjectComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FourthSectionLevelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents DescriptiveCountComboBox As System.Windows.Forms.ComboBox

    Private Sub BindUniversities()
        Dim result As Boolean
        result = _universityMaster.selectUniversitys
        ' DataColumn.ToString returns the column name, so these lines pick columns by position:
        ' the second column is shown and the first is the value. DisplayMember and ValueMember are
        ' set before DataSource so that, when assigning DataSource selects the first row,
        ' SelectedValue already gives the column-0 value rather than a DataRowView that CInt in
        ' BindCourses could not convert.
        UniversityNameComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(36596)).Columns(1).ToString
        UniversityNameComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(36596)).Columns(0).ToString
        UniversityNameComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(36596))

    End Sub
    ''' <summary>
    ''' Loads courses for the university selected in UniversityNameComboBox. Run it again after the
    ''' university changes, or the course list keeps the old university's courses.
    ''' </summary>
    Private Sub BindCourses()
        ' CInt(Nothing) is 0, so with no university selected, for example an empty list, the
        ' course query runs for university ID 0 instead of failing.
        _courseMaster.propUniversityID = CInt(UniversityNameComboBox.SelectedValue)
        _courseMaster.selectCoursesOfTheUniversity()
        ' The table is read only after the select call, so swapping these two steps would bind
        ' whatever the DataSet held before.
        CourseNameComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(3525)).Columns(1).ToString
        CourseNameComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(3525)).Columns(0).ToString
        CourseNameComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(3525))
    End Sub
    ''' <summary>
    ''' Reads the course from CourseNameComboBox, so BindCourses must run first.
    ''' </summary>
    Private Sub BindSubjects()
        _subjectMaster.propCourseID = CInt(CourseNameComboBox.SelectedValue)
        _subjectMaster.selectSubjectsOfTheCourse()
        SubjectNameComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(35918)).Columns(1).ToString
        SubjectNameComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(35918)).Columns(0).ToString
        SubjectNameComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(35918))
    End Sub
    ''' <summary>
    ''' Also keyed on the course in CourseNameComboBox, so it depends on BindCourses just as
    ''' BindSubjects does.
    ''' </summary>
    Private Sub BindUniversityExams()
        ' As in BindCourses, an empty course selection becomes ID 0 through CInt.
        _universityExamMaster.propCourseID = CInt(CourseNameComboBox.SelectedValue)
        Dim result As Boolean
        result = _universityExamMaster.selectUniversityExamsOfTheCourse()
        ' Unlike the other binders, this one picks the display and value columns by name through
        ' the string table, not by position, so a change in the table's column order does not
        ' affect these boxes.
        FirstSectionLevelComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(38193)).Columns(App.StringTable.ReadString(66788)).ToString
        FirstSectionLevelComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(38193)).Columns(App.StringTable.ReadString(54214)).ToString
        ' All five boxes below get the same DataTable as DataSource, so on the form's shared
        ' BindingContext they share one CurrencyManager. Choosing a row in any one of them moves
        ' the others to the same row.
        FirstSectionLevelComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(38193))
        SecondSectionSubjectComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(38193)).Columns(App.StringTable.ReadString(66788)).ToString
        SecondSectionSubjectComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(38193)).Columns(App.StringTable.ReadString(54214)).ToString
        SecondSectionSubjectComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(38193))
        MatchingColumnUniversityExamComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(38193)).Columns(App.StringTable.ReadString(66788)).ToString
        MatchingColumnUniversityExamComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(38193)).Columns(App.StringTable.ReadString(54214)).ToString
        MatchingColumnUniversityExamComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(38193))
        FourthSectionLevelComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(38193)).Columns(App.StringTable.ReadString(66788)).ToString
        FourthSectionLevelComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(38193)).Columns(App.StringTable.ReadString(54214)).ToString
        FourthSectionLevelComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(38193))
        DescriptiveCountComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(38193)).Columns(App.StringTable.ReadString(66788)).ToString
        DescriptiveCountComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(38193)).Columns(App.StringTable.ReadString(54214)).ToString
        DescriptiveCountComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(38193))

    End Sub
    ''' <summary>
    ''' Reads the subject from SubjectNameComboBox, so BindSubjects must run first.
    ''' </summary>
    Private Sub BindLessons()
        ' An empty subject selection gives subject ID 0, so the lesson query then runs for ID 0.
        _lessonMaster.propSubjectID = CInt(SubjectNameComboBox.SelectedValue)
        _lessonMaster.selectLessonsOfTheSubject()
        ' The display is the lesson table's second column and the value its first, matching the
        ' position rule used for universities, courses and subjects.
        LessonComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(12590)).Columns(1).ToString
        LessonComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(12590)).Columns(0).ToString
        LessonComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(12590))


    End Sub
    Private Sub BindQuestionTypes()
        Dim result As Boolean
        result = _questionTypeMaster.selectQuestionTypes()
        ' This list has no parent box, so it can be bound at any time, regardless of the
        ' university-to-lesson chain.
        QuestionTypeComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(27957)).Columns(1).ToString
        QuestionTypeComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(27957)).Columns(0).ToString
        QuestionTypeComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(27957))
    End Sub
    Private Sub BindDifficultyLevels()
        ' Each difficulty binder reruns this select before binding, so one can be called alone
        ' without relying on another having filled the table first.
        _difficultyLevelMaster.selectDifficultyLevels()
        ' Trim strips surrounding spaces from the column name before it becomes DisplayMember. The
        ' value column name is used untrimmed.
        MultipleChoiceDifficultyComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(4515)).Columns(1).ToString.Trim
        MultipleChoiceDifficultyComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(4515)).Columns(0).ToString
        MultipleChoiceDifficultyComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(4515))

    End Sub
    Private Sub BindTrueFalseDifficultyLevels()

        Dim result As Boolean
        ' This binder and the three that follow differ from BindDifficultyLevels only in the
        ' target box, and they read the same named table.
        result = _difficultyLevelMaster.selectDifficultyLevels()
        TrueFalseDifficultyComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(4515)).Columns(1).ToString.Trim
        TrueFalseDifficultyComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(4515)).Columns(0).ToString
        TrueFalseDifficultyComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(4515))

    End Sub
    Private Sub BindFillInTheBlanksDifficultyLevels()
        Dim result As Boolean
        result = _difficultyLevelMaster.selectDifficultyLevels()
        ' After this call, fill-in-the-blanks difficulty shows the table's second column and
        ' stores its first column as the value.
        FillInTheBlanksDifficultyComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(4515)).Columns(1).ToString.Trim
        FillInTheBlanksDifficultyComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(4515)).Columns(0).ToString
        FillInTheBlanksDifficultyComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(4515))
    End Sub
    Private Sub BindMatchingColumnDifficultyLevels()
        Dim result As Boolean
        result = _difficultyLevelMaster.selectDifficultyLevels()
        ' The matching-column difficulty box binds like the other difficulty boxes, apart from the
        ' university-exam box that BindUniversityExams fills.
        MatchingColumnDifficultyComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(4515)).Columns(1).ToString.Trim
        MatchingColumnDifficultyComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(4515)).Columns(0).ToString
        MatchingColumnDifficultyComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(4515))
    End Sub
    Private Sub BindDescriptiveTypeDifficultyLevels()
        Dim result As Boolean
        result = _difficultyLevelMaster.selectDifficultyLevels()
        ' The descriptive-type difficulty box is the last one filled from this table, with the
        ' same trimmed display column.
        DescriptiveTypeDifficultyComboBox.DisplayMember = App.Database.DataSet.Tables(App.StringTable.ReadString(4515)).Columns(1).ToString.Trim
        DescriptiveTypeDifficultyComboBox.ValueMember = App.Database.DataSet.Tables(App.StringTable.ReadString(4515)).Columns(0).ToString
        DescriptiveTypeDifficultyComboBox.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(4515))
    End Sub

End Class
