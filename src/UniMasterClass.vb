Imports iAnywhere.Data.SQLAnywhere
Imports App


Public Class UniMasterClass

    ''' <summary>
    ''' Key sent as the integer parameter of DeleteCompany and UpdateUniversity; if it is never set,
    ''' it stays 0.
    ''' </summary>
    Dim _UniversityID As Integer
    Public Property propUniversityID() As Integer
        Get
            Return _UniversityID
        End Get
        Set(ByVal value As Integer)
            _UniversityID = value
        End Set
    End Property

    ''' <summary>
    ''' The insert and update send this as a parameter value, so single quotes in it need no
    ''' doubling here.
    ''' </summary>
    Dim _UniversityName As String
    Public Property propUniversityName() As String
        Get
            Return _UniversityName
        End Get
        Set(ByVal value As String)
            _UniversityName = value
        End Set
    End Property

    'Insert
    Public Function InsertUniversity() As Boolean
        ' Works on the shared Database.Command with a procedure named in the string table, so the
        ' parameter added below is cleared on both outcomes to leave the command empty for the
        ' next caller.
        Database.Command.CommandText = StringTable.ReadString(36511)
        Database.Command.CommandType = CommandType.StoredProcedure
        Database.Command.Connection = Database.Connection

        Dim pName As New System.Data.SqlClient.SqlParameter(StringTable.ReadString(36530), SqlDbType.VarChar, 8000)
        MsgBox(_UniversityName)
        pName.Value = _UniversityName

        Dim UniNameParam As Integer = Database.Command.Parameters.Add(pName)


        ' Success means exactly one affected row; an exception from ExecuteNonQuery propagates
        ' before the clear runs.
        If Database.Command.ExecuteNonQuery = 1 Then
            Database.Command.Parameters.Clear()
            Return True
        Else
            Database.Command.Parameters.Clear()
            Return False
        End If
    End Function

    'Select For Combo or Grid
    Public Function selectUniversitys() As Boolean
        ' Database.InsertCommand serves as the adapter's select command, and no parameters are
        ' added to it here.
        Database.InsertCommand.CommandText = StringTable.ReadString(36561)
        Database.InsertCommand.CommandType = CommandType.StoredProcedure
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        ' Fill adds rows to a table that already exists, so the table is emptied first; otherwise
        ' each call could pile another set of rows onto the bound table.
        If Database.DataSet.Tables.Contains(StringTable.ReadString(36596)) Then
            Database.DataSet.Tables(StringTable.ReadString(36596)).Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(36596))

    End Function

    Public Function selectUniversitysForExam() As Boolean
        ' Runs the same procedure as selectUniversitys but fills a differently named table, so the
        ' two copies can be bound and refreshed independently.
        Database.InsertCommand.CommandText = StringTable.ReadString(36561)
        Database.InsertCommand.CommandType = CommandType.StoredProcedure
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        If Database.DataSet.Tables.Contains(StringTable.ReadString(36629)) Then
            Database.DataSet.Tables(StringTable.ReadString(36629)).Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(36629))

    End Function

    'Delete
    Public Function DeleteCompany() As Boolean
        ' Deletes by _UniversityID through a stored procedure on Database.SelectCommand, so
        ' propUniversityID must be set first.
        Database.SelectCommand.CommandText = StringTable.ReadString(36676)
        Database.SelectCommand.CommandType = CommandType.StoredProcedure
        Database.SelectCommand.Connection = Database.Connection

        Dim pID As New System.Data.SqlClient.SqlParameter(StringTable.ReadString(36709), SqlDbType.Int)
        pID.Value = _UniversityID
        Dim UniID As Integer = Database.SelectCommand.Parameters.Add(pID)

        ' An ID that matches no row affects nothing and returns False; parameters are cleared on
        ' either branch.
        If Database.SelectCommand.ExecuteNonQuery = 1 Then
            Database.SelectCommand.Parameters.Clear()
            Return True
        Else
            Database.SelectCommand.Parameters.Clear()
            Return False
        End If
    End Function

    Public Function UpdateUniversity() As Boolean
        ' Both _UniversityID and _UniversityName go to the procedure, so both properties must be
        ' set before calling; one affected row means True.
        Database.DeleteCommand.CommandText = StringTable.ReadString(36736)
        Database.DeleteCommand.CommandType = CommandType.StoredProcedure
        Database.DeleteCommand.Connection = Database.Connection

        Dim pID As New System.Data.SqlClient.SqlParameter(StringTable.ReadString(36709), SqlDbType.Int)
        Dim pName As New System.Data.SqlClient.SqlParameter(StringTable.ReadString(36530), SqlDbType.NVarChar, 50)

        pID.Value = _UniversityID
        pName.Value = _UniversityName


        Dim UniIDParam As Integer = Database.DeleteCommand.Parameters.Add(pID)
        Dim UniNameParam As Integer = Database.DeleteCommand.Parameters.Add(pName)


        If Database.DeleteCommand.ExecuteNonQuery = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If
    End Function

End Class
