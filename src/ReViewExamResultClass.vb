' Carries one exam attempt's results in eleven properties and writes or reads them through the
' shared Database objects, each SQL text joined from StringTable fragments and property values.
' InsertNewExamDetails picks propExamAttemptID itself as one past the current scalar and then
' inserts every other property, so callers must fill in the user, exam name, duration, question
' and answer lists, date and the four question counts first.
' SelectExamAttemptRecordsForSpecifiedUserID uses only propExamUserID and leaves its rows in a
' named Database.DataSet table for callers to read afterwards. Each method sets CommandType and
' Connection itself because the commands are shared.
Imports App

Public Class ReViewExamResultClass

    ''Private Members
    Private _propExamAttemptID As Integer
    ''' <summary>
    ''' Any value set here is replaced when InsertNewExamDetails computes the next number.
    ''' </summary>
    Public Property propExamAttemptID() As Integer
        Get
            Return _propExamAttemptID
        End Get
        Set(ByVal value As Integer)
            _propExamAttemptID = value
        End Set
    End Property

    Private _propExamUserID As Integer
    Public Property propExamUserID() As Integer
        Get
            Return _propExamUserID
        End Get
        Set(ByVal value As Integer)
            _propExamUserID = value
        End Set
    End Property

    Private _propExamName As String
    Public Property propExamName() As String
        Get
            Return _propExamName
        End Get
        Set(ByVal value As String)
            _propExamName = value
        End Set
    End Property

    Private _propExamTimeDurationMinutes As Integer
    Public Property propExamTimeDurationMinutes() As Integer
        Get
            Return _propExamTimeDurationMinutes
        End Get
        Set(ByVal value As Integer)
            _propExamTimeDurationMinutes = value
        End Set
    End Property

    Private _propExamQuestionsIDList As String
    Public Property propExamQuestionsIDList() As String
        Get
            Return _propExamQuestionsIDList
        End Get
        Set(ByVal value As String)
            _propExamQuestionsIDList = value
        End Set
    End Property

    Private _propExamAnswersList As String
    Public Property propExamAnswersList() As String
        Get
            Return _propExamAnswersList
        End Get
        Set(ByVal value As String)
            _propExamAnswersList = value
        End Set
    End Property

    Private _propExamDateTime As Date
    Public Property propExamDateTime() As Date
        Get
            Return _propExamDateTime
        End Get
        Set(ByVal value As Date)
            _propExamDateTime = value
        End Set
    End Property

    ''' <summary>
    ''' This count and the three below are stored exactly as set; the class computes none of them
    ''' itself.
    ''' </summary>
    Private _propTotalQuestions As Integer
    Public Property propTotalQuestions() As Integer
        Get
            Return _propTotalQuestions
        End Get
        Set(ByVal value As Integer)
            _propTotalQuestions = value
        End Set
    End Property

    Private _propRightAnsweredQuestions As Integer
    Public Property propRightAnsweredQuestions() As Integer
        Get
            Return _propRightAnsweredQuestions
        End Get
        Set(ByVal value As Integer)
            _propRightAnsweredQuestions = value
        End Set
    End Property

    Private _propWrongAnsweredQuestions As Integer
    Public Property propWrongAnsweredQuestions() As Integer
        Get
            Return _propWrongAnsweredQuestions
        End Get
        Set(ByVal value As Integer)
            _propWrongAnsweredQuestions = value
        End Set
    End Property

    Private _propNotAnsweredQuestions As Integer
    Public Property propNotAnsweredQuestions() As Integer
        Get
            Return _propNotAnsweredQuestions
        End Get
        Set(ByVal value As Integer)
            _propNotAnsweredQuestions = value
        End Set
    End Property

#Region "Class Methods"

    ''' <summary>
    ''' Returns True only when the insert affects exactly one row. propExamName,
    ''' propExamQuestionsIDList and propExamAnswersList must not be Nothing, because ToString is
    ''' called on each while the text is built.
    ''' </summary>
    Public Function InsertNewExamDetails() As Boolean

        Database.Command.CommandText = StringTable.ReadString(31525)

        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection

        ' Clearing before the first query means no parameter left on the shared command by an
        ' earlier caller travels with this text.
        Database.Command.Parameters.Clear()

        ' With no previous value the scalar is DBNull and the first attempt gets 1; otherwise the
        ' query runs again and its result plus one is used, so 41 gives 42.
        If IsDBNull(Database.Command.ExecuteScalar()) Then
            _propExamAttemptID = 1
        Else
            _propExamAttemptID = CInt(Database.Command.ExecuteScalar())
            _propExamAttemptID += 1
        End If
        Database.Command.Parameters.Clear()

        ' Single quotes in the three text fields are doubled so each stays one SQL string literal.
        ' propExamDateTime is written with its date, in one format on every machine.
        Database.Command.CommandText = StringTable.ReadString(31632) & _
                                       _propExamAttemptID.ToString & _
                                       StringTable.ReadString(525) & _
                                       _propExamUserID.ToString & _
                                       StringTable.ReadString(525) & _
                                       Replace(_propExamName.ToString, "'", "''") & _
                                       StringTable.ReadString(525) & _
                                       _propExamTimeDurationMinutes.ToString & _
                                       StringTable.ReadString(525) & _
                                       Replace(_propExamQuestionsIDList.ToString, "'", "''") & _
                                       StringTable.ReadString(525) & _
                                       Replace(_propExamAnswersList.ToString, "'", "''") & _
                                       StringTable.ReadString(525) & _
                                       _propExamDateTime.ToString("yyyy-MM-dd HH:mm:ss") & _
                                       StringTable.ReadString(525) & _
                                       _propTotalQuestions.ToString & _
                                       StringTable.ReadString(525) & _
                                       _propRightAnsweredQuestions.ToString & _
                                       StringTable.ReadString(525) & _
                                       _propWrongAnsweredQuestions.ToString & _
                                       StringTable.ReadString(525) & _
                                       _propNotAnsweredQuestions.ToString & _
                                       StringTable.ReadString(532)

        ' Parameters are cleared on both branches, leaving the shared command empty for the next
        ' caller.
        If Database.Command.ExecuteNonQuery = 1 Then
            Database.Command.Parameters.Clear()
            Return True
        Else
            Database.Command.Parameters.Clear()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Uses the shared InsertCommand and adapter to load rows selected by propExamUserID, which
    ''' must be set before the call.
    ''' </summary>
    Public Function SelectExamAttemptRecordsForSpecifiedUserID() As Boolean

        Database.InsertCommand.CommandText = StringTable.ReadString(32104) & _
                                             _propExamUserID.ToString & _
                                             StringTable.ReadString(32219)

        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        ' Emptying the existing table first stops Fill from appending these rows after rows left
        ' by an earlier call, possibly for another user.
        If Database.DataSet.Tables.Contains(StringTable.ReadString(32278)) Then
            Database.DataSet.Tables(StringTable.ReadString(32278)).Clear()
        End If

        ' Fill returns the number of rows added, but True is returned for any count, including
        ' zero, so callers inspect the table itself to learn whether the user has any attempts.
        Dim intRecords As Integer = Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(32278))
        Return True

    End Function

#End Region


End Class
