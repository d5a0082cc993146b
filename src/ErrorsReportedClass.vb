' Checks for, creates, writes to and reads the ErrorsReported table through the shared Database
' object. A caller can call ErrorsReportedTableExistsOrNot and, when it gives Nothing, call
' CreateErrorsReportedTable before InsertErrorReport adds rows. The select method loads only the
' current user's rows into the shared DataSet under the name ErrorsReported.
Imports App

Public Class ErrorsReportedClass
    ''' <summary>
    ''' Looks the table name up in information_schema.tables. A matching row gives the name, and no
    ''' row makes ExecuteScalar give Nothing.
    ''' </summary>
    Public Function ErrorsReportedTableExistsOrNot() As String
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        Database.InsertCommand.CommandText = "select distinct table_name " & _
                                                "from   information_schema.tables " & _
                                                "where   table_name ='ErrorsReported'"
        Return Database.InsertCommand.ExecuteScalar   'Returns NULL if table doesn't exist
    End Function

    Public Function CreateErrorsReportedTable() As String
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        ' ErrorsReportedID is the only NOT NULL column and the primary key. SysDate and SysTime
        ' are stored as text of at most 10 and 15 characters, and running this when the table
        ' already exists makes the database raise an error.
        Database.InsertCommand.CommandText = "CREATE TABLE ErrorsReported (" & _
                                                "sLocation long varchar NULL," & _
                                                "errorMessage long varchar NULL," & _
                                                "SysDate varchar(10) NULL," & _
                                                "SysTime varchar(15) NULL," & _
                                                "iUserID integer NULL," & _
                                                "iNewDBFlag integer NULL," & _
                                                "ErrorsReportedID integer NOT NULL," & _
                                                "PRIMARY KEY (ErrorsReportedID)" & _
                                                ")"
        Return Database.InsertCommand.ExecuteScalar
    End Function
    ''' <summary>
    ''' Saves a report of an error at a place in the program, under the next free ID, for the signed-in user.
    ''' </summary>
    Public Function InsertErrorReport(ByVal location As String, ByVal message As String) As Boolean
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection
        Database.Command.Parameters.Clear()
        ' The ID is worked out inside the same statement as one more than the current maximum.
        ' coalesce makes an empty table start at 1, and a maximum of 41 gives 42. iNewDBFlag is
        ' always written as 1.
        Database.Command.CommandText = "insert into ErrorsReported (ErrorsReportedID, sLocation, errorMessage, SysDate, SysTime, iUserID, iNewDBFlag) " & _
                                        "select coalesce(max(ErrorsReportedID), 0) + 1, ?, ?, ?, ?, ?, 1 from ErrorsReported"
        ' The names passed to AddWithValue do not pick the markers: the ? markers are filled by
        ' position, so these five calls must stay in the order of the column list.
        Database.Command.Parameters.AddWithValue("sLocation", location)
        Database.Command.Parameters.AddWithValue("errorMessage", message)
        ' The date and time are stored as strings in the current culture's short date and long
        ' time formats.
        Database.Command.Parameters.AddWithValue("SysDate", Now.ToShortDateString)
        Database.Command.Parameters.AddWithValue("SysTime", Now.ToLongTimeString)
        Database.Command.Parameters.AddWithValue("iUserID", Database.CurrentUserID)
        Dim added As Integer = Database.Command.ExecuteNonQuery
        Database.Command.Parameters.Clear()
        ' True only when exactly one row was inserted. The parameters are cleared first, so
        ' Database.Command is left empty either way.
        Return added = 1
    End Function
    '------------------------------------------------------------------------------------
    Public Function selectErrorsReportedFromErrorsReportedTableForCurrentUser() As Boolean

        ' Rows are matched by comparing iUserID with Database.CurrentUserID as text, newest ID first.
        Database.InsertCommand.CommandText = "Select * from ErrorsReported where iUserID='" & Database.CurrentUserID.ToString & "' " & _
                                                "ORDER BY ErrorsReportedID DESC"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand

        ' Clearing rows loaded by an earlier call makes Fill replace them rather than append.
        If Database.DataSet.Tables.Contains("ErrorsReported") = True Then
            Database.DataSet.Tables("ErrorsReported").Clear()
        End If

        ' The row count from Fill is not used.
        Dim pdiRi As Integer = Database.DataAdapter.Fill(Database.DataSet, "ErrorsReported")
        Database.InsertCommand.Parameters.Clear()
    End Function

End Class
