Imports App

''' <summary>
''' Global values shared between the exam set-up and the exam screen: the DataSet tables and columns
''' they meet on, and the marks of a question not yet answered.
''' </summary>
Public Module gv
    Public Class lesson
        Public Shared ReadOnly tableName As String = Database.tLessons_Subjects
    End Class

    Public Class multipleChoiceQuestion
        Public Const tableName As String = "MULTIPLECHOICEQUESTION"
        Public Const questionID As String = "QUESTIONID"
        Public Const studentAnswer As String = "StudentAnswer"
        Public Const studentAnswerIndex As String = "StudentAnswerIndex"
    End Class

    Public Const msgNotAnswered As String = "N/A"
    Public Const msgNot_Selected_Ans As String = "-1"
End Module

''' <summary>
''' Global constants: the end of an SQL statement, and the DataSet tables, columns and list marks the
''' question count tree reads.
''' </summary>
Public Module GC
    Public Const E As String = ";"
    Public Const Comma As String = ","
    Public Const NoID As String = "0"
    Public Const UniversityTableName As String = "UniversityMaster"
    Public ReadOnly CoursesTableName As String = StringTable.ReadString(3525)
    Public Const SubjectTableName As String = "subjectsofcourse"
    Public ReadOnly LessonTableName As String = Database.tLessons_Subjects
    Public ReadOnly QuestionTypeTableName As String = StringTable.ReadString(27957)
    Public Const FieldName_ID As String = "ID"
    Public Const FieldName_Name As String = "Name"
    Public Const FieldName_Title As String = "LessonName"
    Public Const FieldName_QueTypeName As String = "QuestionTypeName"
End Module

''' <summary>
''' Application-wide look: the font family the sign-in dialog is drawn in.
''' </summary>
Public Module AppConstant
    Public Const DefaultFont As String = "Verdana"
End Module
