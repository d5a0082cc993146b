' Holds one user's practice-module or verification-module settings in fields exposed as
' properties, and moves them to and from the setting table. The work goes through the shared
' command, adapter and DataSet objects in Database, and every statement is keyed by
' Database.CurrentUserID. A default row is inserted first, the select methods load that row into a
' named DataSet table for callers to read, and UpdateSetting succeeds only when the row exists.
' Commands are reused between calls, so methods clear Parameters before and after running to keep
' stale values out of the next statement.
Imports App

''' <summary>
''' Practice-module settings for the user whose ID is Database.CurrentUserID. UpdateSetting writes the
''' fields back.
''' </summary>
Public Class SettingClassForPracticeModule
    Private mintAutoCheckCorrectAnswer As Integer
    Private mstrShowStatusSetting As String
    ''' <summary>
    ''' Starts as Nothing, as does the status text. UpdateSetting calls ToString on both, so while
    ''' either is still Nothing the update throws into its catch and shows the connection message.
    ''' </summary>
    Private mstrLearningLessionsIDList As String = Nothing

    Public Property propAutoCheckCorrectAnswer() As Integer
        Get
            Return mintAutoCheckCorrectAnswer
        End Get
        Set(ByVal Value As Integer)
            mintAutoCheckCorrectAnswer = Value
        End Set
    End Property

    Public Property propShowStatusSetting() As String
        Get
            Return mstrShowStatusSetting
        End Get
        Set(ByVal Value As String)
            mstrShowStatusSetting = Value
        End Set
    End Property

    Public Property propLearningLessionsIDList() As String
        Get
            Return mstrLearningLessionsIDList
        End Get
        Set(ByVal Value As String)
            mstrLearningLessionsIDList = Value
        End Set
    End Property

    Public Function InsertDefaultSettingForPracticeModule() As Boolean
        ' Default row: auto-check off (0), status text 'show all status' and no lesson list, with
        ' the user ID written as a quoted literal. There is no Try here, so a database error
        ' reaches the caller instead of a message box.
        Database.Command.CommandText = "INSERT INTO setting (UserID, AutoCheckCorrectAnswer, ShowStatus, LearningLessionsIDList) VALUES ('" + Database.CurrentUserID.ToString + "', 0, 'show all status', NULL)"
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection
        Database.Command.Parameters.Clear()

        ' True only when exactly one row was inserted.
        If Database.Command.ExecuteNonQuery() = 1 Then
            Database.Command.Parameters.Clear()
            Return True
        Else
            Database.Command.Parameters.Clear()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Removes the signed-in user's settings rows, so that the defaults can be written again.
    ''' </summary>
    Public Function DeleteSettingsForCurrentUser() As Boolean
        Database.Command.CommandText = "DELETE FROM setting WHERE UserID= ?"
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection
        Database.Command.Parameters.Clear()
        Database.Command.Parameters.AddWithValue("UserID", Database.CurrentUserID)
        Dim deleted As Integer = Database.Command.ExecuteNonQuery()
        Database.Command.Parameters.Clear()
        ' True when at least one row was removed; a user with no stored settings gives False.
        Return deleted > 0
    End Function

    Public Function selectSettingForPracticeModuleForCurrentUser() As Boolean
        Try
            ' InsertCommand is borrowed as the adapter's SelectCommand, and the user ID is
            ' concatenated into the SQL text instead of being passed as a parameter.
            Database.InsertCommand.CommandText = "SELECT AutoCheckCorrectAnswer, ShowStatus, LearningLessionsIDList FROM setting WHERE UserID= " & Database.CurrentUserID
            Database.InsertCommand.CommandType = CommandType.Text
            Database.InsertCommand.Connection = Database.Connection
            Database.DataAdapter.SelectCommand = Database.InsertCommand

            ' Fill can add rows beside those already in the table, so it is emptied first;
            ' otherwise repeated loads could leave several copies of the user's row in AllSetting.
            If Database.DataSet.Tables.Contains("AllSetting") Then Database.DataSet.Tables("AllSetting").Clear()
            Database.DataAdapter.Fill(Database.DataSet, "AllSetting")
            Return True

        Catch ex As Exception
            ' After the message the function ends without a Return, so it gives the default False.
            MsgBox("No Connection to database occured" + vbLf + vbLf + "Check MSSQL server is running and is compatible", MsgBoxStyle.Critical, "NO CONNECTION")
        End Try
    End Function

    Public Function UpdateSetting() As Boolean
        Try
            ' AutoCheckCorrectAnswer and the user ID are concatenated in. The two ? markers are
            ' filled by position from the parameters added below, so their order must stay
            ' ShowStatus, then LearningLessionsIDList.
            Database.DeleteCommand.CommandText = "UPDATE setting SET AutoCheckCorrectAnswer= " & mintAutoCheckCorrectAnswer & ", " & _
                                      "ShowStatus= ?, LearningLessionsIDList= ?" & _
                                      " WHERE UserID= " & Database.CurrentUserID
            Database.DeleteCommand.CommandType = CommandType.Text
            Database.DeleteCommand.Connection = Database.Connection
            Database.DeleteCommand.Parameters.Clear()
            Database.DeleteCommand.Parameters.AddWithValue("ShowStatus", mstrShowStatusSetting.ToString)
            Database.DeleteCommand.Parameters.AddWithValue("LearningLessionsIDList", mstrLearningLessionsIDList.ToString)

            ' True only if exactly one row changed; with no row yet for this user nothing is
            ' updated and False comes back, so the default insert must run first.
            If Database.DeleteCommand.ExecuteNonQuery() = 1 Then
                Database.DeleteCommand.Parameters.Clear()
                Return True
            Else
                Database.DeleteCommand.Parameters.Clear()
                Return False
            End If
        Catch ex As Exception
            ' Parameters are cleared on the failure path as well, leaving the shared command empty
            ' for the next caller.
            Database.DeleteCommand.Parameters.Clear()
            MsgBox("No Connection to database occured" + vbLf + vbLf + "Check MSSQL server is running and is compatible", MsgBoxStyle.Critical, "NO CONNECTION")
        End Try
    End Function
End Class

''' <summary>
''' Follows the practice-module class, but keeps an integer ShowQuestions setting in place of the
''' status text.
''' </summary>
Public Class SettingClassForVerificationModule
    Private mintAutoCheckCorrectAnswer As Integer
    Private mintShowQuestionsSetting As Integer
    Private mstrLearningLessionsIDList As String = Nothing

    Public Property propAutoCheckCorrectAnswer() As Integer
        Get
            Return mintAutoCheckCorrectAnswer
        End Get
        Set(ByVal Value As Integer)
            mintAutoCheckCorrectAnswer = Value
        End Set
    End Property

    Public Property propShowQuestionsSetting() As Integer
        Get
            Return mintShowQuestionsSetting
        End Get
        Set(ByVal Value As Integer)
            mintShowQuestionsSetting = Value
        End Set
    End Property

    Public Property propLearningLessionsIDList() As String
        Get
            Return mstrLearningLessionsIDList
        End Get
        Set(ByVal Value As String)
            mstrLearningLessionsIDList = Value
        End Set
    End Property

    Public Function InsertDefaultSettingForVerificationModule() As Boolean
        Try
            ' Default row: auto-check on (1) and ShowQuestions 0; LearningLessionsIDList is left
            ' out of the insert. Unlike the practice insert, errors here are caught and shown.
            Database.Command.CommandText = "INSERT INTO setting (UserID, AutoCheckCorrectAnswer, ShowQuestions) VALUES (" & Database.CurrentUserID & ", 1, 0)"
            Database.Command.CommandType = CommandType.Text
            Database.Command.Connection = Database.Connection
            Database.Command.Parameters.Clear()

            If Database.Command.ExecuteNonQuery() = 1 Then
                Database.Command.Parameters.Clear()
                Return True
            Else
                Database.Command.Parameters.Clear()
                Return False
            End If
        Catch ex As Exception
            Database.Command.Parameters.Clear()
            MsgBox("No Connection to database occured" + vbLf + vbLf + "Check MSSQL server is running and is compatible", MsgBoxStyle.Critical, "NO CONNECTION")
        End Try
    End Function

    Public Function selectDefaultSettingForVerificationModule() As Boolean
        Try
            Database.InsertCommand.CommandText = "SELECT AutoCheckCorrectAnswer, ShowQuestions, LearningLessionsIDList FROM setting WHERE UserID= " & Database.CurrentUserID
            Database.InsertCommand.CommandType = CommandType.Text
            Database.InsertCommand.Connection = Database.Connection
            Database.DataAdapter.SelectCommand = Database.InsertCommand

            ' Loads into defaultSetting, a table separate from the practice module's AllSetting,
            ' clearing it first for the same reason.
            If Database.DataSet.Tables.Contains("defaultSetting") Then Database.DataSet.Tables("defaultSetting").Clear()
            Database.DataAdapter.Fill(Database.DataSet, "defaultSetting")

        Catch ex As Exception
            MsgBox("No Connection to database occured" + vbLf + vbLf + "Check MSSQL server is running and is compatible", MsgBoxStyle.Critical, "NO CONNECTION")
        End Try
    End Function

    Public Function UpdateSetting() As Boolean
        Try
            ' Only LearningLessionsIDList goes through a ? parameter; the other two settings and
            ' the user ID are written into the SQL text.
            Database.DeleteCommand.CommandText = "UPDATE setting SET AutoCheckCorrectAnswer= " & mintAutoCheckCorrectAnswer & ", " & _
                                      "ShowQuestions= " & mintShowQuestionsSetting.ToString & ", LearningLessionsIDList= ?" & _
                                      " WHERE UserID= " & Database.CurrentUserID
            Database.DeleteCommand.CommandType = CommandType.Text
            Database.DeleteCommand.Connection = Database.Connection
            Database.DeleteCommand.Parameters.Clear()
            Database.DeleteCommand.Parameters.AddWithValue("LearningLessionsIDList", mstrLearningLessionsIDList.ToString)

            ' As in the practice update, exactly one changed row counts as success.
            If Database.DeleteCommand.ExecuteNonQuery() = 1 Then
                Database.DeleteCommand.Parameters.Clear()
                Return True
            Else
                Database.DeleteCommand.Parameters.Clear()
                Return False
            End If
        Catch ex As Exception
            Database.DeleteCommand.Parameters.Clear()
            MsgBox("No Connection to database occured" + vbLf + vbLf + "Check MSSQL server is running and is compatible", MsgBoxStyle.Critical, "NO CONNECTION")
        End Try
    End Function
End Class
