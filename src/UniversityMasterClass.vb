' Keeps one university's ID and name and moves them between the UniversityMaster table and the
' shared Database object's commands, adapter and data set. Insert and update look the name up
' first and refuse a name already held by another university, and insert derives the next ID from
' the current maximum. Delete refuses while Courses rows still reference the ID. The two select
' methods fill the shared data set under separate table names. Callers set the properties before
' calling insert, update or delete.
Imports App
Imports iAnywhere.Data.SQLAnywhere

Public Class UniversityMasterClass

    Private _propUniversityID As Integer
    Public Property propUniversityID() As Integer
        Get
            Return _propUniversityID
        End Get
        Set(ByVal value As Integer)
            _propUniversityID = value
        End Set
    End Property

    Private _propUniversityName As String
    Public Property propUniversityName() As String
        Get
            Return _propUniversityName
        End Get
        Set(ByVal value As String)
            _propUniversityName = value
        End Set
    End Property

    ''' <summary>
    ''' Replaces all parameters on the command with one positional value for the single "?"
    ''' placeholder, and sends a Nothing name as an empty string so the placeholder always gets a
    ''' value.
    ''' </summary>
    Private Sub SetNameParameter(ByVal command As SACommand)
        command.Parameters.Clear()
        Dim parameter As SAParameter = command.CreateParameter()
        parameter.Value = If(_propUniversityName, String.Empty)
        command.Parameters.Add(parameter)
    End Sub

    Public Function InsertUniversity() As Boolean
        Database.Command.CommandText = "select * from UniversityMaster where UniversityName=?"
        Database.Command.CommandType = CommandType.Text

        Database.Command.Connection = Database.Connection
        SetNameParameter(Database.Command)
        ' ExecuteScalar returns the first column of the first matching row, or Nothing when no row
        ' matches, which the late-bound comparison treats as zero, so the insert goes ahead.
        If Database.Command.ExecuteScalar >= 1 Then
            Database.Command.Parameters.Clear()
            Return False
        Else
            Database.Command.Parameters.Clear()
            Database.Command.CommandText = "select max(UniversityID) from UniversityMaster"
            ' On an empty table max returns NULL and the first university gets ID 1; otherwise a
            ' maximum of 7, for example, yields 8. The query runs a second time to read that
            ' value.
            If IsDBNull(Database.Command.ExecuteScalar()) Then
                _propUniversityID = 1
            Else
                _propUniversityID = Database.Command.ExecuteScalar
                _propUniversityID = _propUniversityID + 1
            End If

            Database.Command.Parameters.Clear()
            ' Only the name goes through the "?" parameter, so SetNameParameter must run after
            ' this CommandText is set.
            Database.Command.CommandText = "insert into UniversityMaster (UniversityID,UniversityName,UpdatedBy,UpdationDate,UpdationTime,Status)" & " values('" & _propUniversityID.ToString & "',?,'" & Database.CurrentUserID.ToString & "',CURRENT DATE,'" & Now.ToLongTimeString & "','1')"
            SetNameParameter(Database.Command)
            ' Success means exactly one row was affected.
            If Database.Command.ExecuteNonQuery = 1 Then
                Database.Command.Parameters.Clear()
                Return True
            Else
                Database.Command.Parameters.Clear()
                Return False
            End If

        End If
    End Function
    ''' <summary>
    ''' Clearing an existing UniversityMaster table first keeps a repeat call from adding the same
    ''' rows again to the earlier ones.
    ''' </summary>
    Public Function selectUniversitys() As Boolean
        Database.InsertCommand.CommandText = "select * From UniversityMaster"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        If (Database.DataSet.Tables.Contains("UniversityMaster")) Then
            Database.DataSet.Tables("UniversityMaster").Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, "UniversityMaster")

    End Function
    ''' <summary>
    ''' Runs the same query as selectUniversitys but fills a separately named table, so the two
    ''' lists can be loaded and cleared independently.
    ''' </summary>
    Public Function selectUniversitysForExam() As Boolean
        Database.InsertCommand.CommandText = "select * From UniversityMaster"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        If (Database.DataSet.Tables.Contains("UniversityForExam")) Then
            Database.DataSet.Tables("UniversityForExam").Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, "UniversityForExam")

    End Function
    Public Function DeleteCompany() As Boolean
        ' A university that still has courses is not deleted.
        Database.SelectCommand.CommandText = "select count(*) from Courses where UniversityID=?"
        Database.SelectCommand.Parameters.Clear()
        ' The named parameter still binds to the "?" by position.
        Database.SelectCommand.Parameters.AddWithValue("UniversityID", _propUniversityID)

        Database.SelectCommand.CommandType = CommandType.Text

        Database.SelectCommand.Connection = Database.Connection
        ' Any count of 1 or more blocks the delete and returns False.
        If Database.SelectCommand.ExecuteScalar >= 1 Then

            Database.SelectCommand.Parameters.Clear()
            Return False
        Else
            Database.SelectCommand.Parameters.Clear()
            Database.SelectCommand.CommandText = "delete from UniversityMaster where UniversityID='" & _propUniversityID.ToString & "'"

            If Database.SelectCommand.ExecuteNonQuery = 1 Then
                Database.SelectCommand.Parameters.Clear()
                Return True
            Else
                Database.SelectCommand.Parameters.Clear()
                Return False
            End If

        End If
    End Function

    Public Function UpdateUniversity() As Boolean
        Database.DeleteCommand.CommandText = "select * from UniversityMaster where UniversityName=?"
        Database.DeleteCommand.CommandType = CommandType.Text

        Database.DeleteCommand.Connection = Database.Connection
        SetNameParameter(Database.DeleteCommand)
        ' An unused name goes straight to the update. A taken name passes only if the second
        ' lookup, which reuses the name parameter already bound, finds it on this same ID, so a
        ' university may keep its own name but not take another's.
        If Database.DeleteCommand.ExecuteScalar < 1 Then

        Else
            Database.DeleteCommand.CommandText = "select * from UniversityMaster where UniversityName=? AND UniversityID = '" & _propUniversityID.ToString & "'"
            If Database.DeleteCommand.ExecuteScalar >= 1 Then

            Else
                Database.DeleteCommand.Parameters.Clear()
                Return False
            End If
        End If

        ' Marks the row with Status '2', where an insert writes '1'. The name parameter is bound
        ' again after clearing.
        Database.DeleteCommand.CommandText = "update UniversityMaster set UniversityName=?,UpdatedBy='" & Database.CurrentUserID.ToString & "',UpdationDate='" & Now.ToLongTimeString & "',Status='2'" & " where UniversityID='" & _propUniversityID.ToString & "'"
        Database.DeleteCommand.Parameters.Clear()
        SetNameParameter(Database.DeleteCommand)

        If Database.DeleteCommand.ExecuteNonQuery = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If


    End Function



End Class
