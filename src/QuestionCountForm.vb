' Fills a tree view with a five-level hierarchy of universities, courses, subjects, lessons and
' question types, and labels each node with a question count in parentheses. The load handler
' walks each level by asking a helper object to select rows into the shared Database.DataSet and
' then iterating the matching table. For every node it calls one of the count functions. Each
' count function reduces its level to a list of lesson IDs, stored in Database's shared ID-list
' strings and on QuestionCount_Object, then sums five per-kind counters that work on that list.
' The count functions re-run selects into the same DataSet tables and reassign the form-level row
' fields, so each count is taken before the child select that the next loop reads.
Imports App
Public Class QuestionCountForm

    ''' <summary>
    ''' The constructor creates one instance of each helper, and every later call reuses it. Their
    ''' prop properties are set just before each select or count call, so a call's result depends on
    ''' the last value assigned.
    ''' </summary>
    Dim University_Object As UniversityMasterClass
    Dim Course_Object As CourseMasterClass
    Dim Subject_Object As SubjectMasterClass
    Dim Lesson_Object As LessonMasterClass
    Dim QuestionType_Object As QuestionTypeMasterClass
    Dim QuestionCount_Object As QuestionCountClass
    ''' <summary>
    ''' These form-level rows are the loop variables in both the load handler and the count
    ''' functions, so a count call overwrites whichever of them it iterates.
    ''' </summary>
    Dim UniversityRow, CourseRow, SubjectRow, LessonRow, QuestionTypeRow As DataRow
    ''' <summary>
    ''' These hold the most recently created node at each level, and inner loops add children to the
    ''' current outer node.
    ''' </summary>
    Dim UniversityTreeNode, CourseTibeNode, SubjectTreeNode, LessonTreeNode, QuestionTypeTreeNode As TreeNode
    ''' <summary>
    ''' Holds the index of the university root being built. It starts at 0 in the load handler and
    ''' grows by one per university, matching the index that Nodes.Add returns for that root.
    ''' </summary>
    Dim SNo As Integer

    '####################################################################

    Public Sub New()
        MyBase.New()

        ' The designer controls, including QuestionCountTreeView, exist only after this call, and
        ' the load handler depends on them.
        Me.InitializeComponent()

        University_Object = New UniversityMasterClass
        Course_Object = New CourseMasterClass
        Subject_Object = New SubjectMasterClass
        Lesson_Object = New LessonMasterClass
        QuestionType_Object = New QuestionTypeMasterClass
        QuestionCount_Object = New QuestionCountClass

    End Sub

    '####################################################################

    Private Sub QuestionCountForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim selectUniversityStatus As Boolean = University_Object.selectUniversitys()
        SNo = 0
        For Each UniversityRow In Database.DataSet.Tables(UniversityTableName).Rows
            UniversityTreeNode = New TreeNode
            ' The university total is computed before the course select below. It refills the
            ' course table itself, so that select must run again before the course loop reads the
            ' table.
            UniversityTreeNode.Text = UniversityRow("UniversityName").ToString.Trim & " ( " & CountTotalQuestionsForTheUniversity(UniversityRow("UniversityID")).ToString.Trim & " )"
            Dim UniversityNodeIndex As Integer = QuestionCountTreeView.Nodes.Add(UniversityTreeNode)
            ' Selecting the root just added lets the Expand call, made after its children are
            ' built, open exactly this university.
            QuestionCountTreeView.SelectedNode = QuestionCountTreeView.Nodes.Item(SNo)
            Course_Object.propUniversityID = UniversityRow("UniversityID")
            Dim selectCourseStatus As Boolean = Course_Object.selectCoursesOfTheUniversity()
            For Each CourseRow In Database.DataSet.Tables(CoursesTableName).Rows
                CourseTibeNode = New TreeNode
                ' As with universities, the course count runs before the subject select, because
                ' the count reloads the subject table that the next loop iterates.
                CourseTibeNode.Text = CourseRow(FieldName_Name).ToString.Trim & " ( " & CountTotalQuestionsForTheCourse(CourseRow(FieldName_ID)).ToString.Trim & " )"
                UniversityTreeNode.Nodes.Add(CourseTibeNode)
                Subject_Object.propCourseID = CourseRow(FieldName_ID)
                Dim selectSubjectStatus As Boolean = Subject_Object.selectSubjectsOfTheCourse()
                For Each SubjectRow In Database.DataSet.Tables(SubjectTableName).Rows
                    SubjectTreeNode = New TreeNode
                    SubjectTreeNode.Text = SubjectRow(FieldName_Name).ToString.Trim & " ( " & CountTotalQuestionsForTheSubject(SubjectRow(FieldName_ID)).ToString.Trim & " )"
                    Dim SubjectNodeIndex As Integer = CourseTibeNode.Nodes.Add(SubjectTreeNode)
                    Lesson_Object.propSubjectID = SubjectRow(FieldName_ID)
                    Dim selectLessonStatus As Boolean = Lesson_Object.selectLessonsOfTheSubject()
                    For Each LessonRow In Database.DataSet.Tables(LessonTableName).Rows
                        LessonTreeNode = New TreeNode
                        ' Lessons are keyed by Database.fLessonID rather than FieldName_ID, both
                        ' here and in the count functions.
                        LessonTreeNode.Text = LessonRow(FieldName_Title).ToString.Trim & " ( " & CountTotalQuestionsForTheLesson(LessonRow(Database.fLessonID)).ToString.Trim & " )"
                        Dim LessonNodeIndex As Integer = SubjectTreeNode.Nodes.Add(LessonTreeNode)
                        ' Question types are reselected for every lesson, so each lesson gets its
                        ' own child nodes, one per returned row.
                        Dim selectQueTypetStatus As Boolean = QuestionType_Object.selectQuestionTypes()
                        For Each QuestionTypeRow In Database.DataSet.Tables(QuestionTypeTableName).Rows
                            QuestionTypeTreeNode = New TreeNode
                            ' The trimmed type name both labels the node and picks the counter in
                            ' CountTotalQuestionsForTheQueTypeOfLesson, so a name that matches
                            ' none of its strings shows ( 0 ).
                            QuestionTypeTreeNode.Text = QuestionTypeRow(FieldName_QueTypeName).ToString.Trim & " ( " & CountTotalQuestionsForTheQueTypeOfLesson(LessonRow(Database.fLessonID), QuestionTypeRow(FieldName_QueTypeName).ToString.Trim).ToString.Trim & " )"
                            Dim QueTypeNodeIndex As Integer = LessonTreeNode.Nodes.Add(QuestionTypeTreeNode)
                        Next
                    Next
                Next
            Next
            ' Expanding after all levels are added shows each university's courses, while deeper
            ' levels stay collapsed.
            QuestionCountTreeView.SelectedNode.Expand()
            SNo = SNo + 1
        Next

    End Sub
    '####################################################################
    Function CountTotalQuestionsForTheUniversity(ByVal UniversityID As Integer)

        Course_Object.propUniversityID = UniversityID
        Dim selectCoursesOfTheUniversityStatus As Boolean = Course_Object.selectCoursesOfTheUniversity()
        Database.CourseIDList = ""
        ' Database.CourseIDList holds the comma-joined course IDs at this point, replacing its
        ' previous value.
        For Each CourseRow In Database.DataSet.Tables(CoursesTableName).Rows
            ' Each ID is prefixed with the separator, so the string begins with one extra
            ' character. For IDs 3 and 7 it reads ",3,7" when Comma holds ",".
            Database.CourseIDList = Database.CourseIDList & Comma + CourseRow(FieldName_ID).ToString.Trim
        Next
        If (Database.CourseIDList.Trim.Length > 0) Then
            ' Right keeps all but the first character, which turns ",3,7" into "3,7".
            Database.CourseIDList = Microsoft.VisualBasic.Right(Database.CourseIDList.Trim, Database.CourseIDList.Length - 1)
        Else
            ' With no courses the list falls back to NoID rather than staying empty, and the same
            ' fallback follows at the subject and lesson stages.
            Database.CourseIDList = NoID
        End If
        Subject_Object.propCourseIDList = Database.CourseIDList
        Dim selectSubjectsOfTheCoursesOfTheUniversityStatus As Boolean = Subject_Object.selectSubjectsOfTheCoursesOfTheUniversity()
        Database.SubjectIDList = ""
        ' The subject rows for a course list are read from this separately named table, not from
        ' SubjectTableName.
        For Each SubjectRow In Database.DataSet.Tables("subjectsofthecoursesoftheuniversity").Rows
            ' Database.SubjectIDList holds the subject ID list at this point, replacing its previous
            ' value.
            Database.SubjectIDList = Database.SubjectIDList & Comma + SubjectRow(FieldName_ID).ToString.Trim
        Next
        If (Database.SubjectIDList.Trim.Length > 0) Then

            Database.SubjectIDList = Microsoft.VisualBasic.Right(Database.SubjectIDList.Trim, Database.SubjectIDList.Length - 1)

        Else
            Database.SubjectIDList = NoID
        End If
        ' Only the subject list is wrapped in parentheses here, while the course and lesson lists
        ' are passed bare, so each receiving property expects its own format.
        Lesson_Object.propSubjectIDList = "(" & Database.SubjectIDList & ")"
        Dim selectLessonsOfSubjectsOfCoursesOfTheUniversityStatus As Boolean = Lesson_Object.selectLessonsOfSubjectsOfCoursesOfTheUniversity()
        Database.LessonIDList = ""
        ' The lessons selected for a subject list are read from the Database.tbQuestionBank table.
        For Each LessonRow In Database.DataSet.Tables(Database.tbQuestionBank).Rows
            ' Database.LessonIDList holds the lesson ID list at this point, replacing its previous
            ' value.
            Database.LessonIDList = Database.LessonIDList & Comma + LessonRow(Database.fLessonID).ToString.Trim
        Next
        If (Database.LessonIDList.Trim.Length > 0) Then
            Database.LessonIDList = Microsoft.VisualBasic.Right(Database.LessonIDList.Trim, Database.LessonIDList.Length - 1)

        Else
            Database.LessonIDList = NoID
        End If
        QuestionCount_Object.propLessonIDList = Database.LessonIDList
        ' The total is the sum of five per-kind counters, all driven by propLessonIDList. They
        ' count for whatever lesson list was last set, which is how the course, subject and lesson
        ' functions reuse them.
        Return (QuestionCount_Object.CountTotalMultipleChoiceQuestionForTheUniversity() + QuestionCount_Object.CountTotalTrueFalseQuestionForTheUniversity() + QuestionCount_Object.CountTotalMatchingColumnQuestionForTheUniversity() + QuestionCount_Object.CountTotalFillInTheBlanksQuestionForTheUniversity() + QuestionCount_Object.CountTotalDescriptiveQuestionForTheUniversity())

    End Function
    '####################################################################
    Function CountTotalQuestionsForTheCourse(ByVal CourseID As Integer)

        Subject_Object.propCourseID = CourseID
        Dim selectSubjectsOfTheCourseStatus As Boolean = Subject_Object.selectSubjectsOfTheCourse()

        Database.SubjectIDList = ""
        For Each SubjectRow In Database.DataSet.Tables(SubjectTableName).Rows
            Database.SubjectIDList = Database.SubjectIDList & Comma + SubjectRow(FieldName_ID).ToString.Trim
        Next
        If (Database.SubjectIDList.Trim.Length > 0) Then

            Database.SubjectIDList = Microsoft.VisualBasic.Right(Database.SubjectIDList.Trim, Database.SubjectIDList.Length - 1)

        Else
            Database.SubjectIDList = NoID
        End If
        Lesson_Object.propSubjectIDList = "(" & Database.SubjectIDList & ")"
        ' Reuses the lesson select that the university count uses; it depends only on the subject
        ' list just set.
        Dim selectLessonsOfSubjectsOfCoursesOfTheUniversityStatus As Boolean = Lesson_Object.selectLessonsOfSubjectsOfCoursesOfTheUniversity()

        Database.LessonIDList = ""
        For Each LessonRow In Database.DataSet.Tables(Database.tbQuestionBank).Rows
            Database.LessonIDList = Database.LessonIDList & Comma + LessonRow(Database.fLessonID).ToString.Trim
        Next
        If (Database.LessonIDList.Trim.Length > 0) Then
            Database.LessonIDList = Microsoft.VisualBasic.Right(Database.LessonIDList.Trim, Database.LessonIDList.Length - 1)

        Else
            Database.LessonIDList = NoID
        End If
        QuestionCount_Object.propLessonIDList = Database.LessonIDList
        Return (QuestionCount_Object.CountTotalMultipleChoiceQuestionForTheUniversity() + QuestionCount_Object.CountTotalTrueFalseQuestionForTheUniversity() + QuestionCount_Object.CountTotalMatchingColumnQuestionForTheUniversity() + QuestionCount_Object.CountTotalFillInTheBlanksQuestionForTheUniversity() + QuestionCount_Object.CountTotalDescriptiveQuestionForTheUniversity())

    End Function
    '####################################################################
    Function CountTotalQuestionsForTheSubject(ByVal SubjectID As Integer)

        Lesson_Object.propSubjectID = SubjectID
        Dim selectSubjectsOfTheCourseStatus As Boolean = Lesson_Object.selectLessonsOfTheSubject()
        Database.LessonIDList = ""
        For Each LessonRow In Database.DataSet.Tables(LessonTableName).Rows
            Database.LessonIDList = Database.LessonIDList & Comma + LessonRow(Database.fLessonID).ToString.Trim
        Next
        If (Database.LessonIDList.Trim.Length > 0) Then
            Database.LessonIDList = Microsoft.VisualBasic.Right(Database.LessonIDList.Trim, Database.LessonIDList.Length - 1)
        Else
            Database.LessonIDList = NoID
        End If
        QuestionCount_Object.propLessonIDList = Database.LessonIDList
        Return (QuestionCount_Object.CountTotalMultipleChoiceQuestionForTheUniversity() + QuestionCount_Object.CountTotalTrueFalseQuestionForTheUniversity() + QuestionCount_Object.CountTotalMatchingColumnQuestionForTheUniversity() + QuestionCount_Object.CountTotalFillInTheBlanksQuestionForTheUniversity() + QuestionCount_Object.CountTotalDescriptiveQuestionForTheUniversity())

    End Function
    '####################################################################
    Function CountTotalQuestionsForTheLesson(ByVal LessonID As Integer)

        Database.LessonIDList = CType(LessonID, String)
        QuestionCount_Object.propLessonIDList = Database.LessonIDList
        Return (QuestionCount_Object.CountTotalMultipleChoiceQuestionForTheUniversity() + QuestionCount_Object.CountTotalTrueFalseQuestionForTheUniversity() + QuestionCount_Object.CountTotalMatchingColumnQuestionForTheUniversity() + QuestionCount_Object.CountTotalFillInTheBlanksQuestionForTheUniversity() + QuestionCount_Object.CountTotalDescriptiveQuestionForTheUniversity())

    End Function
    '####################################################################
    Function CountTotalQuestionsForTheQueTypeOfLesson(ByVal LessonID As Integer, ByVal QueType As String)

        ' The list is set before the name test, so even the 0 branch leaves Database.LessonIDList
        ' and the counter's property pointing at this lesson.
        Database.LessonIDList = CType(LessonID, String)
        QuestionCount_Object.propLessonIDList = Database.LessonIDList
        If (QueType.ToString.Trim = "Multiple Choice Questions") Then
            Return (QuestionCount_Object.CountTotalMultipleChoiceQuestionForTheUniversity())
        ElseIf (QueType.ToString.Trim = "True-False Questions") Then
            Return (QuestionCount_Object.CountTotalTrueFalseQuestionForTheUniversity())
        ElseIf (QueType.ToString.Trim = "Matching Column Questions") Then
            Return (QuestionCount_Object.CountTotalMatchingColumnQuestionForTheUniversity())
        ElseIf (QueType.ToString.Trim = "Fill in the Gaps") Then
            Return (QuestionCount_Object.CountTotalFillInTheBlanksQuestionForTheUniversity())
        ElseIf (QueType.ToString.Trim = "Descriptive Questions") Then
            Return (QuestionCount_Object.CountTotalDescriptiveQuestionForTheUniversity())

        Else
            Return 0
        End If


    End Function
    '####################################################################


End Class
