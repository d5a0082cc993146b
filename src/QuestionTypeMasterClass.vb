Option Explicit On
Imports iAnywhere.Data.SQLAnywhere
Imports App
''' <summary>
''' Holds one question type's ID and name and runs insert, list, delete and update through SQL text
''' built from string-table pieces and these field values. Each method uses a different shared
''' Database command, so callers set propQuestionType, and also propQuestionTypeID for delete and
''' update, before calling.
''' </summary>
Public Class QuestionTypeMasterClass

    Public Property propQuestionTypeID() As Integer
        Get
            Return intQuestionTypeID
        End Get
        Set(ByVal Value As Integer)
            intQuestionTypeID = Value
        End Set
    End Property
    Dim intQuestionTypeID As Integer

    Public Property propQuestionType() As String
        Get
            Return strQuestionType
        End Get
        Set(ByVal Value As String)
            strQuestionType = Value
        End Set
    End Property
    Dim strQuestionType As String

    ''' <summary>
    ''' Returns False without inserting when the duplicate check finds a match. Otherwise it assigns
    ''' the next ID and inserts the row, leaving the new ID readable through propQuestionTypeID.
    ''' </summary>
    Public Function InsertQuestionType() As Boolean
        'Check Duplicate Question Type
        Database.Command.CommandText = StringTable.ReadString(27494) & Replace(strQuestionType, "'", "''") & StringTable.ReadString(1272)
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection

        ' The scalar is compared as a count: any value of 1 or more rejects the insert.
        If Database.Command.ExecuteScalar >= 1 Then

            Database.Command.Parameters.Clear()
            Return False
        Else

            Database.Command.Parameters.Clear()

            Database.Command.CommandText = StringTable.ReadString(27613)

            ' A DBNull result, such as from a query that finds no rows, starts numbering at 1.
            ' Otherwise the same query runs a second time to read the value, and one is added to
            ' it, so a result of 7 gives the new ID 8.
            If IsDBNull(Database.Command.ExecuteScalar) Then
                intQuestionTypeID = 1
            Else
                intQuestionTypeID = Database.Command.ExecuteScalar
                intQuestionTypeID = intQuestionTypeID + 1
            End If

            Database.Command.Parameters.Clear()

            'Insert in the Question Type Master Table
            Database.Command.CommandText = _
                StringTable.ReadString(27712) & intQuestionTypeID.ToString & StringTable.ReadString(525) & _
                Replace(strQuestionType, "'", "''") & StringTable.ReadString(525) & _
                Database.CurrentUserID.ToString & StringTable.ReadString(525) & _
                Now.ToLongTimeString & StringTable.ReadString(532)


            ' Success requires exactly one affected row; any other count returns False.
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
    ''' Reloads the DataSet table named by the string table and always returns True, so failures
    ''' surface only as exceptions.
    ''' </summary>
    Public Function selectQuestionTypes() As Boolean
        Database.InsertCommand.CommandText = StringTable.ReadString(27894)
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        ' Existing rows are cleared first so that repeated calls replace the rows instead of
        ' appending duplicates. The Contains check is needed because looking up a table that does
        ' not exist yields Nothing.
        If Database.DataSet.Tables.Contains(StringTable.ReadString(27957)) Then
            Database.DataSet.Tables(StringTable.ReadString(27957)).Clear()
        End If

        Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(27957))
        Return True


    End Function
    Public Function DeleteQuestionType() As Boolean

        ' A scalar of 1 or more from this query, built from the ID, blocks the delete and returns
        ' False.
        Database.SelectCommand.CommandText = StringTable.ReadString(27994) & intQuestionTypeID.ToString & StringTable.ReadString(1272)
        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection


        If Database.SelectCommand.ExecuteScalar >= 1 Then
            Database.SelectCommand.Parameters.Clear()
            Return False
        Else

            Database.SelectCommand.Parameters.Clear()

            Database.SelectCommand.CommandText = StringTable.ReadString(28128) & intQuestionTypeID.ToString & StringTable.ReadString(1272)
            ' Only exactly one deleted row counts as success.
            If Database.SelectCommand.ExecuteNonQuery = 1 Then
                Database.SelectCommand.Parameters.Clear()
                Return True
            Else
                Database.SelectCommand.Parameters.Clear()
                Return False
            End If

        End If

    End Function

    ''' <summary>
    ''' When no row has the name, the update goes ahead. When the name exists, a second query built
    ''' from both the name and the ID must also return 1 or more, or the method returns False before
    ''' updating.
    ''' </summary>
    Public Function UpdateQuestionType() As Boolean

        'Check Duplicate Question Type
        Database.DeleteCommand.CommandText = StringTable.ReadString(27494) & Replace(strQuestionType, "'", "''") & StringTable.ReadString(1272)
        Database.DeleteCommand.CommandType = CommandType.Text
        Database.DeleteCommand.Connection = Database.Connection

        ' The empty branch is intentional: a count below 1 falls straight through to the update.
        If Database.DeleteCommand.ExecuteScalar < 1 Then

        Else

            Database.DeleteCommand.CommandText = StringTable.ReadString(27494) & Replace(strQuestionType, "'", "''") & StringTable.ReadString(28233) & intQuestionTypeID.ToString & StringTable.ReadString(1272)

            If Database.DeleteCommand.ExecuteScalar >= 1 Then

            Else
                Database.DeleteCommand.Parameters.Clear()
                Return False
            End If

        End If

        'Update the Question Type Master Table
        Database.DeleteCommand.CommandText = _
            StringTable.ReadString(28278) & Replace(strQuestionType, "'", "''") & StringTable.ReadString(2456) & _
            Database.CurrentUserID.ToString & StringTable.ReadString(2483) & _
            Now.ToLongTimeString & StringTable.ReadString(28365) & _
            intQuestionTypeID.ToString & StringTable.ReadString(1272)

        ' All values are inline in the text, so the command runs with an empty parameter
        ' collection.
        Database.DeleteCommand.Parameters.Clear()

        ' Exactly one updated row means success; zero rows, as with an ID that matches nothing,
        ' returns False.
        If Database.DeleteCommand.ExecuteNonQuery = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If


    End Function

End Class
