Imports App

''' <summary>
''' Holds one user's id, name and password and moves them to and from tblUserMaster through the
''' Database module's Command and InsertCommand objects. Callers set the properties before calling a
''' method, and several methods overwrite userIdValue as a side effect.
''' </summary>
Public Class UserMasterClass
    Private userIdValue As Integer
    Public Property propUserID() As Integer
        Get
            Return userIdValue
        End Get
        Set(ByVal Value As Integer)
            userIdValue = Value
        End Set
    End Property
    Private userNameValue As String
    Public Property propUserName() As String
        Get
            Return userNameValue
        End Get
        Set(ByVal Value As String)
            userNameValue = Value
        End Set
    End Property

    Private passwordValue As String
    Public Property propPassword() As String
        Get
            Return passwordValue
        End Get
        Set(ByVal Value As String)
            passwordValue = Value
        End Set
    End Property


    Sub New()

    End Sub
    ''' <summary>
    ''' Returns False when the name already exists. Otherwise it gives the new user an id one above
    ''' the current maximum, keeps that id in userIdValue, and inserts id, name, password and the
    ''' current time. For example, a maximum of 7 gives id 8, and an empty table gives id 1. On any
    ''' exception it shows a message box and returns the default False.
    ''' </summary>
    Function InsertNewUser() As Boolean
        Try
            Database.Command.CommandText = "select count(userid) from tblUserMaster where userName = ?"
            Database.Command.Parameters.Clear()
            ' If() binds an empty string when no name has been set, so the count query still has a
            ' value for its placeholder.
            Database.Command.Parameters.AddWithValue("userName", If(userNameValue, String.Empty))
            Database.Command.CommandType = CommandType.Text
            Database.Command.Connection = Database.Connection

            ' A count of one or more means the name is already taken.
            If Database.Command.ExecuteScalar() >= 1 Then
                Database.Command.Parameters.Clear()
                Return False
            End If

            ' Clearing here keeps the name parameter from being attached to the Max query.
            Database.Command.Parameters.Clear()
            Database.Command.CommandText = "select Max(userid) as userid from tblUserMaster"

            ' MAX over an empty table yields DBNull, which is why the first user gets id 1.
            If (IsDBNull(Database.Command.ExecuteScalar)) Then
                userIdValue = 1
            Else
                userIdValue = CInt(Database.Command.ExecuteScalar)
                userIdValue = userIdValue + 1
            End If
            Database.Command.Parameters.Clear()
            ' The ? markers are filled in the order parameters are added, so the name must be
            ' added before the password to match the column order.
            Database.Command.CommandText = "insert into tblUserMaster values(" & userIdValue.ToString() & ",?,?,'" & Now.ToLongTimeString() & "')"
            Database.Command.Parameters.AddWithValue("userName", userNameValue.ToString())
            Database.Command.Parameters.AddWithValue("password", passwordValue.ToString())


            ' Exactly one inserted row counts as success. The parameters are cleared on every path
            ' so the next caller of Database.Command starts with an empty list.
            If Database.Command.ExecuteNonQuery = 1 Then
                Database.Command.Parameters.Clear()
                Return True
            Else
                Database.Command.Parameters.Clear()
                Return False
            End If
        Catch ex As Exception
            Database.Command.Parameters.Clear()
            MsgBox("Problem : New Exam not added please try again later....", MsgBoxStyle.Critical, "WARNING")
        End Try
    End Function

    ''' <summary>
    ''' Reads the highest user id, or 1 for an empty table, and makes it the default UserID of
    ''' tblVisitStatus through a constraint. Unlike InsertNewUser it does not add one. Any nonzero
    ''' result from ExecuteNonQuery counts as success. An exception shows a message box and returns
    ''' False.
    ''' </summary>
    Function AddNewVisitStatusUserIDColumn() As Boolean
        Try
            Database.Command.Parameters.Clear()

            Database.Command.CommandText = "select Max(userid) as userid from tblUserMaster"
            Database.Command.CommandType = CommandType.Text
            Database.Command.Connection = Database.Connection

            If (IsDBNull(Database.Command.ExecuteScalar)) Then
                userIdValue = 1
            Else
                userIdValue = CInt(Database.Command.ExecuteScalar)
            End If
            Database.Command.Parameters.Clear()
            Database.Command.CommandText = "ALTER TABLE dbo.tblVisitStatus ADD CONSTRAINT DF_tblVisitStatus_UserID DEFAULT " & userIdValue.ToString() & " FOR UserID"

            If Database.Command.ExecuteNonQuery <> 0 Then
                Database.Command.Parameters.Clear()
                Return True
            Else
                Database.Command.Parameters.Clear()
                Return False
            End If
        Catch ex As Exception
            Database.Command.Parameters.Clear()
            MsgBox("Problem occured please try again later....", MsgBoxStyle.Critical, "WARNING")
        End Try
    End Function

    ''' <summary>
    ''' When tblUserMaster is empty, seeds user 1 named Admin and points the tblVisitStatus UserID
    ''' default at that id. In every case it then reloads all user rows into the DataSet table
    ''' tblUserMaster.
    ''' </summary>
    Function selectUsers() As Boolean
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection

        ' The adapter's SelectCommand is InsertCommand itself, so the CommandText set below is
        ' what Fill runs.
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        Database.InsertCommand.CommandText = "select count(*) from tblUserMaster"
        If (Database.InsertCommand.ExecuteScalar = 0) Then
            Database.InsertCommand.CommandText = "insert into tblUserMaster values(1,'Admin','Admin','" & Now.ToLongTimeString() & "')"
            Dim t As Integer = Database.InsertCommand.ExecuteNonQuery()
            ' Only a failed constraint step is reported; success falls through silently.
            If (AddNewVisitStatusUserIDColumn() = True) Then
            Else
                MsgBox("no Data found in visit status table for permissions please contact vendor.", MsgBoxStyle.Exclamation, Database.DialogTitle)
            End If
        End If
        Database.InsertCommand.CommandText = "select * from tblUserMaster"

        ' Existing rows are cleared first so a repeated call does not add the same rows again.
        If Database.DataSet.Tables.Contains("tblUserMaster") Then
            Database.DataSet.Tables("tblUserMaster").Clear()
        End If
        Dim i As Integer = Database.DataAdapter.Fill(Database.DataSet, "tblUserMaster")
    End Function

    ''' <summary>
    ''' Reads the name of the user whose id is in propUserID.
    ''' </summary>
    Public Function FindUserName() As String
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand
        Database.InsertCommand.CommandText = "select username from tblUserMaster where UserID = " & propUserID.ToString() & ""
        Return CStr(Database.InsertCommand.ExecuteScalar())
    End Function

    ''' <summary>
    ''' Sets a new password for the user of that name; False when no user has the name.
    ''' </summary>
    Function UpdatePassword() As Boolean
        ' Password is added before name because the ? markers are matched in order, and the SET
        ' placeholder comes before the WHERE one.
        Database.Command.CommandText = "update tblUserMaster set Password = ? where UserName = ?"
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection
        Database.Command.Parameters.Clear()
        Database.Command.Parameters.AddWithValue("password", passwordValue)
        Database.Command.Parameters.AddWithValue("userName", userNameValue)
        Dim updated As Integer = Database.Command.ExecuteNonQuery
        Database.Command.Parameters.Clear()
        Return updated >= 1
    End Function

    ''' <summary>
    ''' True only when exactly one row has this userIdValue and this password, so propUserID and
    ''' propPassword must both be set first.
    ''' </summary>
    Function VerifyUserLogin() As Boolean
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection

        ' InsertCommand is again used as the adapter's select command, and its parameters are
        ' cleared on both outcomes.
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        Database.InsertCommand.CommandText = "SELECT Count(UserID) FROM dbo.tblUserMaster WHERE     (UserID = " & userIdValue.ToString() & ") AND (Password = ?)"
        Database.InsertCommand.Parameters.Clear()
        Database.InsertCommand.Parameters.AddWithValue("password", passwordValue.ToString())
        If Database.InsertCommand.ExecuteScalar() = 1 Then
            Database.InsertCommand.Parameters.Clear()
            Return True
        Else
            Database.InsertCommand.Parameters.Clear()
            Return False
        End If
    End Function
End Class
