' Wraps one exam record (an id and a name) and runs stored procedures for it through the shared
' Database object's commands, connection, data adapter and DataSet. Callers set the properties
' first: InsertExam reads the name, DeleteExam the id, and UpdateExam both, while selectExams
' loads a named table into the shared DataSet. Procedure and parameter names come from
' StringTable. Each write returns True only when exactly one row is affected, and it clears its
' command's parameters after execution so the next call on that shared command starts empty.
Imports System.Data.SqlClient
Imports App

Public Class ExamMasterClass

    Private pExamID As Integer
    Public Property propExamID() As Integer
        Get
            Return pExamID
        End Get
        Set(ByVal value As Integer)
            pExamID = value
        End Set
    End Property

    Private pExamName As String
    Public Property propExamName() As String
        Get
            Return pExamName
        End Get
        Set(ByVal value As String)
            pExamName = value
        End Set
    End Property

    Public Function InsertExam() As Boolean

        Database.Command.CommandText = StringTable.ReadString(8683)
        Database.Command.CommandType = CommandType.StoredProcedure
        Database.Command.Connection = Database.Connection

        ' The name is sent as NVarChar with a size of 100 characters.
        Dim prmExamName As New SqlClient.SqlParameter(StringTable.ReadString(8704), SqlDbType.NVarChar, 100)

        prmExamName.Value = pExamName

        ' A call that threw earlier left its parameter on this shared command.
        Database.Command.Parameters.Clear()
        Database.Command.Parameters.Add(prmExamName)

        ' Success needs exactly one affected row, so 0 rows or any other count returns False.
        If Database.Command.ExecuteNonQuery() = 1 Then
            Database.Command.Parameters.Clear()
            Return True
        Else
            Database.Command.Parameters.Clear()
            Return False
        End If
    End Function

    Public Function selectExams() As Boolean

        Database.InsertCommand.CommandText = StringTable.ReadString(8723)
        Database.InsertCommand.CommandType = CommandType.StoredProcedure
        Database.InsertCommand.Connection = Database.Connection

        ' The data adapter is shared too, so every call points its SelectCommand at this procedure
        ' again.
        Database.DataAdapter.SelectCommand = Database.InsertCommand

        ' Emptying the table first keeps Fill from adding a second copy of rows already loaded. On
        ' the first call the table doesn't exist yet, and Fill creates it.
        If Database.DataSet.Tables.Contains(StringTable.ReadString(8746)) Then
            Database.DataSet.Tables(StringTable.ReadString(8746)).Clear()
        End If

        Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(8746))
    End Function

    Public Function DeleteExam() As Boolean

        Database.SelectCommand.CommandText = StringTable.ReadString(8775)
        Database.SelectCommand.CommandType = CommandType.StoredProcedure
        Database.SelectCommand.Connection = Database.Connection

        ' This reuses the same parameter-name entry as UpdateExam's id parameter.
        Dim prmExamID As New SqlClient.SqlParameter(StringTable.ReadString(8796), SqlDbType.Int)

        prmExamID.Value = pExamID

        Database.SelectCommand.Parameters.Add(prmExamID)

        ' An id that matches no row affects 0 rows, so the call returns False.
        If Database.SelectCommand.ExecuteNonQuery() = 1 Then
            Database.SelectCommand.Parameters.Clear()
            Return True
        Else
            Database.SelectCommand.Parameters.Clear()
            Return False
        End If
    End Function

    Public Function UpdateExam() As Boolean

        Database.DeleteCommand.CommandText = StringTable.ReadString(8811)
        Database.DeleteCommand.CommandType = CommandType.StoredProcedure
        Database.DeleteCommand.Connection = Database.Connection

        Dim prmExamID As New SqlClient.SqlParameter(StringTable.ReadString(8796), SqlDbType.Int)
        Dim prmExamName As New SqlClient.SqlParameter(StringTable.ReadString(8704), SqlDbType.NVarChar, 100)

        prmExamID.Value = pExamID
        prmExamName.Value = pExamName

        ' Both parameters are added next, so a leftover from an earlier call that threw would
        ' otherwise go out as an extra argument.
        Database.DeleteCommand.Parameters.Clear()
        Database.DeleteCommand.Parameters.Add(prmExamID)
        Database.DeleteCommand.Parameters.Add(prmExamName)

        If Database.DeleteCommand.ExecuteNonQuery() = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If
    End Function

End Class
