''' <summary>
''' Holds one difficulty level's ID and name; each method works on these two fields through the
''' shared commands and connection in App.Database.
''' </summary>
Public Class DifficultyLevelMasterClass

#Region "Properties"

    Private dDifficultyLevelID As Integer
    Public Property propDifficultyLevelID() As Integer
        Get
            Return dDifficultyLevelID
        End Get
        Set(ByVal value As Integer)
            dDifficultyLevelID = value
        End Set
    End Property

    Private dDifficultyLevel As String
    Public Property propDifficultyLevel() As String
        Get
            Return dDifficultyLevel
        End Get
        Set(ByVal value As String)
            dDifficultyLevel = value
        End Set
    End Property

#End Region


    'insert a record into database
    Public Function InsertDifficultyLevel() As Boolean

        'build query that checks for an existing difficulty level
        App.Database.Command.CommandText = "select count(*)from DifficultyLevels where DifficultyLevel=?"

        App.Database.Command.CommandType = CommandType.Text

        'associate command object with Connection object
        App.Database.Command.Connection = App.Database.Connection

        ' A Nothing name is sent as an empty string, so it is checked and stored as "".
        App.Database.Command.Parameters.AddWithValue("DifficultyLevel", If(dDifficultyLevel, ""))

        'execute query
        If App.Database.Command.ExecuteScalar >= 1 Then
            ' The command object is shared, so its parameters are cleared on every exit; a
            ' leftover one would bind to the next query's '?'.
            App.Database.Command.Parameters.Clear()
            Return False
        Else
            App.Database.Command.Parameters.Clear()

            'build a query to get the MAX DifficultyLevelID
            App.Database.Command.CommandText = "SELECT MAX(DifficultyLevelID) FROM DifficultyLevels"

            'check if TABLE has any record
            If IsDBNull(App.Database.Command.ExecuteScalar) Then

                'if no record in TABLE set DifficultyLevelID to 1, else
                dDifficultyLevelID = 1
            Else

                'get the numeric value in DifficultyLevelID
                dDifficultyLevelID = CInt(App.Database.Command.ExecuteScalar)

                'increment the numeric value by 1 and store in DifficultyLevelID
                dDifficultyLevelID += 1
            End If

            'INSERT STATEMENT
            App.Database.Command.Parameters.Clear()

            ' The new ID is the highest ID plus one, e.g. a highest of 4 gives 5, and an empty
            ' table gives 1. Values are positional: ID, name, CurrentUserID, then the current time of
            ' day as text.
            App.Database.Command.CommandText = "INSERT INTO DifficultyLevels VALUES(" & dDifficultyLevelID.ToString _
                & ", ?, " & App.Database.CurrentUserID.ToString & ", '" & DateAndTime.Now.ToLongTimeString & "')"

            App.Database.Command.Parameters.AddWithValue("DifficultyLevel", If(dDifficultyLevel, ""))

            'execute insert statement
            If App.Database.Command.ExecuteNonQuery = 1 Then
                App.Database.Command.Parameters.Clear()
                Return True
            Else
                App.Database.Command.Parameters.Clear()
                Return False
            End If

        End If

    End Function

    Public Function selectDifficultyLevels() As Boolean

        'declare Select Statement
        App.Database.InsertCommand.CommandText = "Select DifficultyLevelID as 'Difficulty Level ID', " & _
                                            "DifficultyLevel as 'Difficulty Level' from DifficultyLevels"

        'set the command type to Text
        App.Database.InsertCommand.CommandType = CommandType.Text

        ' associate command object with Connection object
        App.Database.InsertCommand.Connection = App.Database.Connection

        App.Database.DataAdapter.SelectCommand = App.Database.InsertCommand

        ' Fill adds to an existing table, so old rows are cleared first to avoid listing them
        ' twice.
        If App.Database.DataSet.Tables.Contains("DifficultyLevels") Then
            App.Database.DataSet.Tables("DifficultyLevels").Clear()
        End If

        ' Execute query
        App.Database.DataAdapter.Fill(App.Database.DataSet, "DifficultyLevels")

    End Function

    'Delete
    Public Function DeleteDifficultyLevel() As Boolean

        ' Counts the question papers and questions that still use this level.
        App.Database.SelectCommand.CommandText = "SELECT (SELECT COUNT(*) FROM Question_Paper WHERE DifficultyLevelID = ?)" _
              & " + (SELECT COUNT(*) FROM Question_Bank WHERE DifficultyLevelID = ?)"
        App.Database.SelectCommand.Parameters.Clear()
        App.Database.SelectCommand.Parameters.AddWithValue("DifficultyLevelID", dDifficultyLevelID)
        App.Database.SelectCommand.Parameters.AddWithValue("DifficultyLevelID", dDifficultyLevelID)

        App.Database.SelectCommand.CommandType = CommandType.Text

        App.Database.SelectCommand.Connection = App.Database.Connection

        If App.Database.SelectCommand.ExecuteScalar >= 1 Then
            App.Database.SelectCommand.Parameters.Clear()
            Return False
        Else
            'clear command object
            App.Database.SelectCommand.Parameters.Clear()
            ' Reports success only when exactly one row was removed.
            App.Database.SelectCommand.CommandText = "DELETE FROM DifficultyLevels WHERE DifficultyLevelID = " & dDifficultyLevelID.ToString & ""

            'execute delete command
            If App.Database.SelectCommand.ExecuteNonQuery = 1 Then
                App.Database.SelectCommand.Parameters.Clear()
                Return True
            Else
                App.Database.SelectCommand.Parameters.Clear()
                Return False
            End If

        End If

    End Function

    'Update
    Public Function UpdateDifficultyLevel() As Boolean

        App.Database.DeleteCommand.CommandText = "Select count(*) from DifficultyLevels where DifficultyLevel =?"

        App.Database.DeleteCommand.CommandType = CommandType.Text

        App.Database.DeleteCommand.Connection = App.Database.Connection

        App.Database.DeleteCommand.Parameters.Clear()
        App.Database.DeleteCommand.Parameters.AddWithValue("DifficultyLevel", If(dDifficultyLevel, ""))

        ' When no level has the new name, the rename goes ahead without the second check.
        If App.Database.DeleteCommand.ExecuteScalar < 1 Then
        Else
            ' The name parameter added above stays bound, so this '?' still takes the new name;
            ' the count passes only when the row holding that name is this same ID, so keeping a
            ' level's own name is allowed.
            App.Database.DeleteCommand.CommandText = "Select count(*) from DifficultyLevels where DifficultyLevel =? and DifficultyLevelID =" & dDifficultyLevelID.ToString & ""

            If App.Database.DeleteCommand.ExecuteScalar >= 1 Then

            Else
                App.Database.DeleteCommand.Parameters.Clear()
                Return False
            End If
        End If

        App.Database.DeleteCommand.CommandText = "UPDATE DifficultyLevels SET DifficultyLevel =?, ModifiedBy = " & App.Database.CurrentUserID.ToString _
            & ", ModifiedOn = '" & DateAndTime.Now.ToLongTimeString & "'" _
            & " WHERE  DifficultyLevelID = " & dDifficultyLevelID.ToString & ""

        ' Rebuilt so exactly one value binds to the single '?' in the UPDATE.
        App.Database.DeleteCommand.Parameters.Clear()
        App.Database.DeleteCommand.Parameters.AddWithValue("DifficultyLevel", If(dDifficultyLevel, ""))

        ' Returns False when no row has this ID.
        If App.Database.DeleteCommand.ExecuteNonQuery = 1 Then
            App.Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            App.Database.DeleteCommand.Parameters.Clear()
            Return False
        End If

    End Function

End Class
