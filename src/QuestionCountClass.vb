Option Explicit On

Imports iAnywhere.Data.SQLAnywhere
Imports System.Data.SqlClient
Imports App
''' <summary>
''' Each count method reuses the shared Database.InsertCommand. It runs a stored procedure named by
''' a string-table entry, passes propLessonIDList as its only parameter and returns the scalar
''' result as an Integer. All five methods follow the same steps and differ only in the procedure
''' name.
''' </summary>
Public Class QuestionCountClass
    ''' <summary>
    ''' Must be set before any count method is called. The value is sent unchanged as an NVarChar
    ''' parameter of up to 4000 characters, and its format is left to the stored procedures.
    ''' </summary>
    Public Property propLessonIDList As String

    ' TOTAL MCQ QUESTIONS
    Public Function CountTotalMultipleChoiceQuestionForTheUniversity() As Integer


        ' Text, type and connection are set on every call because other code reuses this command
        ' object; selectQuestionTypes, for example, switches it to CommandType.Text.
        Database.InsertCommand.CommandText = StringTable.ReadString(27023)
        Database.InsertCommand.CommandType = CommandType.StoredProcedure
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        Dim p1 As New SqlParameter(StringTable.ReadString(14229), SqlDbType.NVarChar, 4000)
        p1.Value = propLessonIDList

        Database.InsertCommand.Parameters.Add(p1)


        ' ExecuteScalar returns the first column of the first row. A query that yields no row
        ' gives Nothing, which CType turns into 0, while a DBNull value throws an
        ' InvalidCastException.
        totalCount = CType(Database.InsertCommand.ExecuteScalar, Int32)
        ' The command is shared, so clearing here keeps the next call from finding this parameter
        ' still attached beside its own parameter of the same name.
        Database.InsertCommand.Parameters.Clear()

        Return totalCount
    End Function

    ' TOTAL Truefalse QUESTIONS
    Public Function CountTotalTrueFalseQuestionForTheUniversity() As Integer


        ' Same steps as the multiple-choice count; only the procedure name read from the string
        ' table differs.
        Database.InsertCommand.CommandText = StringTable.ReadString(27120)
        Database.InsertCommand.CommandType = CommandType.StoredProcedure
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        Dim p1 As New SqlParameter(StringTable.ReadString(14229), SqlDbType.NVarChar, 4000)
        p1.Value = propLessonIDList

        Database.InsertCommand.Parameters.Add(p1)


        totalCount = CType(Database.InsertCommand.ExecuteScalar, Int32)
        Database.InsertCommand.Parameters.Clear()

        Return totalCount
    End Function

    ' TOTAL matching QUESTIONS
    Public Function CountTotalMatchingColumnQuestionForTheUniversity() As Integer


        ' Same steps as the multiple-choice count, with its own procedure name.
        Database.InsertCommand.CommandText = StringTable.ReadString(27207)
        Database.InsertCommand.CommandType = CommandType.StoredProcedure
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        Dim p1 As New SqlParameter(StringTable.ReadString(14229), SqlDbType.NVarChar, 4000)
        p1.Value = propLessonIDList

        Database.InsertCommand.Parameters.Add(p1)

        totalCount = CType(Database.InsertCommand.ExecuteScalar, Int32)
        Database.InsertCommand.Parameters.Clear()

        Return totalCount
    End Function


    ' TOTAL FILL IN THE BLANKS
    Public Function CountTotalFillInTheBlanksQuestionForTheUniversity() As Integer

        ' Same steps as the multiple-choice count, with its own procedure name.
        Database.InsertCommand.CommandText = StringTable.ReadString(27304)
        Database.InsertCommand.CommandType = CommandType.StoredProcedure
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        Dim p1 As New SqlParameter(StringTable.ReadString(14229), SqlDbType.NVarChar, 4000)
        p1.Value = propLessonIDList

        Database.InsertCommand.Parameters.Add(p1)


        totalCount = CType(Database.InsertCommand.ExecuteScalar, Int32)
        Database.InsertCommand.Parameters.Clear()

        Return totalCount
    End Function

    ' TOTAL DESCRIPTIVE
    Public Function CountTotalDescriptiveQuestionForTheUniversity() As Integer

        ' Same steps as the multiple-choice count, with its own procedure name.
        Database.InsertCommand.CommandText = StringTable.ReadString(27403)
        Database.InsertCommand.CommandType = CommandType.StoredProcedure
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        Dim p1 As New SqlParameter(StringTable.ReadString(14229), SqlDbType.NVarChar, 4000)
        p1.Value = propLessonIDList

        Database.InsertCommand.Parameters.Add(p1)


        totalCount = CType(Database.InsertCommand.ExecuteScalar, Int32)
        Database.InsertCommand.Parameters.Clear()

        Return totalCount
    End Function

    ''' <summary>
    ''' Class-level field written by all five methods. It holds only the most recent result, and
    ''' each method overwrites it before returning.
    ''' </summary>
    Dim totalCount As Integer

End Class
