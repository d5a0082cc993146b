' Holds one SMTP account's settings in fields and reads and writes the SMTPServerSettings table
' through the shared Database object. Callers set the properties first. InsertNewSMTPSetting,
' UpdateSMTPSetting and DeleteSMTPSetting then work from those fields, and insert also writes the
' new ID back into propSMTPServerID. Insert and update both refuse a server and user name pair
' that another row already holds, returning 0, and return -1 when exactly one row changed.
' selectSMTPServersList does not return rows; it loads the whole table into the shared DataSet
' under the name SMTPServerSettings.
Imports App

Public Class EmailSMTPServerSettingClass

#Region "Properties"

    ''' <summary>
    ''' Row key. InsertNewSMTPSetting sets it to the highest existing ID plus one, while update and
    ''' delete match rows on it, so the caller must set it before calling them.
    ''' </summary>
    Private m_iSMTPServerID As Integer
    Private m_strSMTPServer As String
    ''' <summary>
    ''' The port is kept as text and bound as text, not as a number.
    ''' </summary>
    Private m_strSMTPPort As String
    Private m_strSMTPUserName As String
    Private m_strSMTPPassword As String
    ''' <summary>
    ''' EnableSSL and DefaultAccount are integers that the SQL below writes as quoted text rather
    ''' than as bound parameters.
    ''' </summary>
    Private m_iEnableSSL As Integer
    Private m_iDefaultAccount As Integer

    Public Property propSMTPServerID() As Integer
        Get
            Return m_iSMTPServerID
        End Get
        Set(ByVal Value As Integer)
            m_iSMTPServerID = Value
        End Set
    End Property

    Public Property propSMTPServer() As String
        Get
            Return m_strSMTPServer
        End Get
        Set(ByVal Value As String)
            m_strSMTPServer = Value
        End Set
    End Property

    Public Property propSMTPPort() As String
        Get
            Return m_strSMTPPort
        End Get
        Set(ByVal Value As String)
            m_strSMTPPort = Value
        End Set
    End Property

    Public Property propSMTPUserName() As String
        Get
            Return m_strSMTPUserName
        End Get
        Set(ByVal Value As String)
            m_strSMTPUserName = Value
        End Set
    End Property

    Public Property propSMTPPassword() As String
        Get
            Return m_strSMTPPassword
        End Get
        Set(ByVal Value As String)
            m_strSMTPPassword = Value
        End Set
    End Property

    Public Property propEnableSSL() As Integer
        Get
            Return m_iEnableSSL
        End Get
        Set(ByVal Value As Integer)
            m_iEnableSSL = Value
        End Set
    End Property

    Public Property propDefaultAccount() As Integer
        Get
            Return m_iDefaultAccount
        End Get
        Set(ByVal Value As Integer)
            m_iDefaultAccount = Value
        End Set
    End Property
#End Region

#Region "Methods"

    ''' <summary>
    ''' Runs entirely on Database.Command. Returns -1 when one row is inserted, and 0 when the
    ''' server and user pair already exists or the insert did not affect exactly one row.
    ''' </summary>
    Public Function InsertNewSMTPSetting() As Integer
        ' Counts rows with the same server and user name. isnull turns a missing count into 0, so
        ' the comparison below always gets a number.
        Database.Command.CommandText = "Select isnull((Select count(*)  From SMTPServerSettings " & _
                                                    "Where SMTPServer = ? And SMTPUserName = ?)" & _
                                                  ",0)"
        Database.Command.Parameters.Clear()
        ' The ? markers are positional, so the AddParameter calls must follow their order. The
        ' server and user name must be set first, because ToString on a string field left as
        ' Nothing throws.
        AddParameter(Database.Command, m_strSMTPServer.ToString)
        AddParameter(Database.Command, m_strSMTPUserName.ToString)
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection

        ' A count of 1 or more means the pair is taken. The parameters are cleared before
        ' returning so the shared command starts empty for its next use.
        If Database.Command.ExecuteScalar() >= 1 Then
            Database.Command.Parameters.Clear()
            Return 0                                            'Already exists
        Else
            Database.Command.Parameters.Clear()

            ' The new ID is the current maximum plus one: a maximum of 7 gives 8. An empty table
            ' makes max return DBNull, which gives 1. The scalar query runs twice, once for the
            ' DBNull test and once to read the value.
            Database.Command.CommandText = "select max(SMTPServerSettingsID) As MaxSMTPSettingID " & _
                                        "from SMTPServerSettings"
            If IsDBNull(Database.Command.ExecuteScalar) Then
                m_iSMTPServerID = 1
            Else
                m_iSMTPServerID = Database.Command.ExecuteScalar
                m_iSMTPServerID = m_iSMTPServerID + 1
            End If

            Database.Command.Parameters.Clear()

            ' Only server, port, user name and password are bound, in that order; the ID, both
            ' flags and the Database.CurrentUserID value go in as quoted text, and SysTime takes the
            ' current time.
            Database.Command.CommandText = "insert into SMTPServerSettings (SMTPServerSettingsID,SMTPServer,SMTPPort," & _
                                                                        "SMTPUserName,SMTPPassword,EnableSSL," & _
                                                                        "DefaultAccount,iUserID,SysTime) " & _
                                        "select  '" & m_iSMTPServerID.ToString & "',?,?," & _
                                                "?,?,'" & m_iEnableSSL.ToString & "'," & _
                                                "'" & m_iDefaultAccount.ToString & "','" & Database.CurrentUserID.ToString & "','" & Now.ToLongTimeString & "'"
            AddParameter(Database.Command, m_strSMTPServer.ToString)
            AddParameter(Database.Command, m_strSMTPPort.ToString)
            AddParameter(Database.Command, m_strSMTPUserName.ToString)
            AddParameter(Database.Command, m_strSMTPPassword.ToString)

            ' Exactly one affected row means success (-1). The parameters are cleared on both
            ' paths.
            If Database.Command.ExecuteNonQuery = 1 Then
                Database.Command.Parameters.Clear()
                Return -1
            Else
                Database.Command.Parameters.Clear()
                Return 0
            End If

        End If
    End Function
    '------------------------------------------------------------------------------------
    Public Function selectSMTPServersList() As Boolean
        ' Borrows Database.InsertCommand as the adapter's select command and sorts the rows by
        ' server name, descending.
        Database.InsertCommand.CommandText = "SELECT * " & _
                                     "FROM SMTPServerSettings " & _
                                    "ORDER BY SMTPServer desc"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand

        ' Clearing rows loaded by an earlier call keeps Fill from appending them a second time.
        If Database.DataSet.Tables.Contains("SMTPServerSettings") = True Then
            Database.DataSet.Tables("SMTPServerSettings").Clear()
        End If

        ' The row count from Fill is not used, so the method returns True whenever Fill does not
        ' throw.
        Dim pdiRi As Integer = Database.DataAdapter.Fill(Database.DataSet, "SMTPServerSettings")
        Database.InsertCommand.Parameters.Clear()
        Return True
    End Function
    '------------------------------------------------------------------------------------
    Public Function UpdateSMTPSetting() As Integer

        ' Uses the same duplicate test as insert but leaves out the row being edited, so saving a
        ' row with its own unchanged server and user name is allowed.
        Database.DeleteCommand.CommandText = "Select isnull((Select count(*)  " & _
                                                    "From SMTPServerSettings " & _
                                                    "Where SMTPServer = ? And SMTPUserName = ? AND SMTPServerSettingsID <>'" & m_iSMTPServerID.ToString & "'" & _
                                                    "),0)"
        Database.DeleteCommand.Parameters.Clear()
        AddParameter(Database.DeleteCommand, m_strSMTPServer.ToString)
        AddParameter(Database.DeleteCommand, m_strSMTPUserName.ToString)

        Database.DeleteCommand.CommandType = CommandType.Text
        Database.DeleteCommand.Connection = Database.Connection

        ' On a duplicate it returns 0 without clearing, so the two bound values stay on
        ' DeleteCommand until a later call clears them.
        If Database.DeleteCommand.ExecuteScalar() >= 1 Then
            Return 0                                            'Already exists
        Else
            ' Rewrites every stored column except iUserID for the row with the current ID. The
            ' four bound values are server, port, user name and password, in that order.
            Database.DeleteCommand.CommandText = "update SMTPServerSettings " & _
                                        "set SMTPServer = ?," & _
                                            "SMTPPort = ?," & _
                                            "SMTPUserName = ?," & _
                                            "SMTPPassword = ?," & _
                                            "EnableSSL = '" & m_iEnableSSL.ToString & "'," & _
                                            "DefaultAccount = '" & m_iDefaultAccount.ToString & "'," & _
                                            "SysTime = '" & Now.ToLongTimeString & "' " & _
                                        "where SMTPServerSettingsID = '" & m_iSMTPServerID.ToString & "'"
            Database.DeleteCommand.Parameters.Clear()
            AddParameter(Database.DeleteCommand, m_strSMTPServer.ToString)
            AddParameter(Database.DeleteCommand, m_strSMTPPort.ToString)
            AddParameter(Database.DeleteCommand, m_strSMTPUserName.ToString)
            AddParameter(Database.DeleteCommand, m_strSMTPPassword.ToString)

            ' Returns -1 when exactly one row was updated, and 0 when no row has this ID.
            If Database.DeleteCommand.ExecuteNonQuery = 1 Then
                Database.DeleteCommand.Parameters.Clear()
                Return -1
            Else
                Database.DeleteCommand.Parameters.Clear()
                Return 0
            End If

        End If
    End Function
    '------------------------------------------------------------------------------------
    Public Function DeleteSMTPSetting() As Boolean
        ' Removes the row whose ID equals propSMTPServerID. The result is True only when exactly
        ' one row went, so an ID that matches no row gives False.
        Database.SelectCommand.CommandText = "delete from SMTPServerSettings where SMTPServerSettingsID = '" & m_iSMTPServerID.ToString & "'"
        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection
        ' This statement has no ? markers, so leftover parameters from earlier use of the shared
        ' command are cleared.
        Database.SelectCommand.Parameters.Clear()


        If Database.SelectCommand.ExecuteNonQuery = 1 Then
            Database.SelectCommand.Parameters.Clear()
            Return True
        Else
            Database.SelectCommand.Parameters.Clear()
            Return False
        End If
    End Function
    '------------------------------------------------------------------------------------
    Private Shared Sub AddParameter(ByVal command As IDbCommand, ByVal value As Object)
        Dim parameter As IDbDataParameter = command.CreateParameter()
        parameter.Value = value
        command.Parameters.Add(parameter)
    End Sub
#End Region
End Class
