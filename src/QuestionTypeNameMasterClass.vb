' Holds one question type name record in four properties and moves it to and from the database
' through the shared Database command, adapter and data set objects, building every SQL text by
' joining StringTable fragments to property values. InsertQuestionTypeName reads
' propQuestionTypeID and propSubjectID for a repeat check and assigns propQuestionTypeNameID
' itself before inserting, while DeleteQuestionTypeName and UpdateQuestionTypeName need that ID
' set by the caller. The two select methods leave their rows in named Database.DataSet tables for
' callers to read afterwards. Each method sets CommandType and Connection on its command before
' running it because the command objects are shared and other code may have changed them.
Imports App

Public Class QuestionTypeNameMasterClass

    ''Question Type Name
    Private _propQuestionTypeNameID As Integer
    ''' <summary>
    ''' InsertQuestionTypeName overwrites this with a newly computed number, so a value set before
    ''' inserting is lost; the delete and update methods read it to choose their row.
    ''' </summary>
    Public Property propQuestionTypeNameID() As Integer
        Get
            Return _propQuestionTypeNameID
        End Get
        Set(ByVal value As Integer)
            _propQuestionTypeNameID = value
        End Set
    End Property

    Private _propQuestionTypeName As String
    Public Property propQuestionTypeName() As String
        Get
            Return _propQuestionTypeName
        End Get
        Set(ByVal value As String)
            _propQuestionTypeName = value
        End Set
    End Property

    Private _propQuestionTypeID As Integer
    Public Property propQuestionTypeID() As Integer
        Get
            Return _propQuestionTypeID
        End Get
        Set(ByVal value As Integer)
            _propQuestionTypeID = value
        End Set
    End Property

    Private _propSubjectID As Integer
    Public Property propSubjectID() As Integer
        Get
            Return _propSubjectID
        End Get
        Set(ByVal value As Integer)
            _propSubjectID = value
        End Set
    End Property

#Region "Question Type Name Class Methods"

    ''' <summary>
    ''' propQuestionTypeName, propQuestionTypeID and propSubjectID must be set before calling; the
    ''' ID is computed here rather than taken from the caller.
    ''' </summary>
    Public Function InsertQuestionTypeName() As Boolean

        ''Check for repetition of question type name
        Database.Command.CommandText = StringTable.ReadString(28414) & _
                                       _propQuestionTypeID.ToString & _
                                       StringTable.ReadString(11129) & _
                                       _propSubjectID.ToString & _
                                       StringTable.ReadString(1272)

        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection

        ' The Object result is compared to 1 under Visual Basic's late-bound rules, so 0 goes on
        ' to the insert and 1 or more returns False without inserting.
        If Database.Command.ExecuteScalar() >= 1 Then

            Database.Command.Parameters.Clear()
            Return False 'Question type name is already added

        Else

            Database.Command.Parameters.Clear()

            ' The new ID is one past the scalar this text returns, or 1 when it comes back as
            ' DBNull; a scalar of 7 gives 8. In the non-null case the query runs a second time to
            ' read the value.
            Database.Command.CommandText = StringTable.ReadString(28548)

            If IsDBNull(Database.Command.ExecuteScalar()) Then
                _propQuestionTypeNameID = 1
            Else
                _propQuestionTypeNameID = CInt(Database.Command.ExecuteScalar())
                _propQuestionTypeNameID += 1
            End If
            Database.Command.Parameters.Clear()

            ' Doubling single quotes keeps the name inside one SQL literal, so it's is sent as
            ' it''s; Now.ToLongTimeString supplies only a time of day, in the current culture's
            ' format.
            Database.Command.CommandText = StringTable.ReadString(28663) & _
                                           _propQuestionTypeNameID.ToString & _
                                           StringTable.ReadString(525) & _
                                           Replace(_propQuestionTypeName, "'", "''") & _
                                           StringTable.ReadString(525) & _
                                           _propQuestionTypeID.ToString & _
                                           StringTable.ReadString(525) & _
                                           _propSubjectID.ToString & _
                                           StringTable.ReadString(525) & _
                                           Database.CurrentUserID.ToString & _
                                           StringTable.ReadString(525) & _
                                           Now.ToLongTimeString & _
                                           StringTable.ReadString(532)

            ' Success means exactly one affected row; zero or several give False. Parameters are
            ' cleared on both branches so the shared command is handed on empty.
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
    ''' Returns True whenever Fill does not throw, however many rows it loads.
    ''' </summary>
    Public Function selectQuestionTypeNames() As Boolean

        Database.InsertCommand.CommandText = StringTable.ReadString(28917)
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        ' Fill adds rows to an existing table of the same name, so emptying it first keeps a
        ' repeat call from stacking a second copy of the rows.
        If Database.DataSet.Tables.Contains(StringTable.ReadString(30499)) Then
            Database.DataSet.Tables(StringTable.ReadString(30499)).Clear()
        End If

        Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(30499))
        Return True
    End Function

    ''' <summary>
    ''' propSubjectID must be set first; its rows replace whatever the named table held before.
    ''' </summary>
    Public Function selectQuestionTypeNamesInfo() As Boolean

        Database.InsertCommand.CommandText = StringTable.ReadString(30544) & _
                                             _propSubjectID.ToString & _
                                             StringTable.ReadString(31102)

        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        If Database.DataSet.Tables.Contains(StringTable.ReadString(31191)) Then
            Database.DataSet.Tables(StringTable.ReadString(31191)).Clear()
        End If

        Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(31191))
        Database.InsertCommand.Parameters.Clear()

    End Function

    ''' <summary>
    ''' Runs the text built around propQuestionTypeNameID and gives True only when exactly one row
    ''' is affected, so an ID that matches nothing gives False.
    ''' </summary>
    Public Function DeleteQuestionTypeName() As Boolean

        Database.SelectCommand.CommandText = StringTable.ReadString(31244) & _
                                             _propQuestionTypeNameID.ToString & _
                                             StringTable.ReadString(1272)

        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection

        If Database.SelectCommand.ExecuteNonQuery = 1 Then
            Database.SelectCommand.Parameters.Clear()
            Return True
        Else
            Database.SelectCommand.Parameters.Clear()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Sends propQuestionTypeName with quotes doubled, the current user ID and the time of day for
    ''' the row chosen by propQuestionTypeNameID; True only when exactly one row changes.
    ''' </summary>
    Public Function UpdateQuestionTypeName() As Boolean

        Database.DeleteCommand.CommandText = StringTable.ReadString(31365) & _
                                             Replace(_propQuestionTypeName, "'", "''") & _
                                             StringTable.ReadString(2456) & _
                                             Database.CurrentUserID.ToString & _
                                             StringTable.ReadString(2483) & _
                                             Now.ToLongTimeString & _
                                             StringTable.ReadString(31468) & _
                                             _propQuestionTypeNameID.ToString & _
                                             StringTable.ReadString(1272)

        Database.DeleteCommand.CommandType = CommandType.Text
        Database.DeleteCommand.Connection = Database.Connection

        If Database.DeleteCommand.ExecuteNonQuery = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If

    End Function
#End Region

End Class
