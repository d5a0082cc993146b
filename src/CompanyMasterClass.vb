' Holds one company's details and inserts, loads and updates Company_Master rows through the
' shared Database command, adapter and data set objects. Both write paths check CompanyName
' against existing rows before writing. InsertCompany refuses any existing name, and UpdateCompany
' refuses a name held by a different CompanyID. New IDs are the current maximum plus one, as for
' bookmarks, and each write stamps the row with Database.CurrentUserID and the current time.
' Parameters are cleared after each write on the normal path because the command objects are
' shared across classes.
Imports App

Public Class CompanyMasterClass
    Private _CompanyID As Integer
    Private _CompanyName As String
    Private _Address1 As String
    Private _Address2 As String
    Private _City As String
    Private _Pincode As String
    Private _PhoneNo As String
    Private _MobileNo As String

    Property propCompanyID() As Integer
        Get
            Return _CompanyID
        End Get
        Set(ByVal value As Integer)
            _CompanyID = value
        End Set
    End Property

    Property propCompanyName() As String
        Get
            Return _CompanyName
        End Get
        Set(ByVal value As String)
            _CompanyName = value
        End Set
    End Property

    Property propAddress1() As String
        Get
            Return _Address1
        End Get
        Set(ByVal value As String)
            _Address1 = value
        End Set
    End Property

    Property propAddress2() As String
        Get
            Return _Address2
        End Get
        Set(ByVal value As String)
            _Address2 = value
        End Set
    End Property

    Property propCity() As String
        Get
            Return _City
        End Get
        Set(ByVal value As String)
            _City = value
        End Set
    End Property

    Property propPincode() As String
        Get
            Return _Pincode
        End Get
        Set(ByVal value As String)
            _Pincode = value
        End Set
    End Property

    Property propPhoneNo() As String
        Get
            Return _PhoneNo
        End Get
        Set(ByVal value As String)
            _PhoneNo = value
        End Set
    End Property

    Property propMobileNo() As String
        Get
            Return _MobileNo
        End Get
        Set(ByVal value As String)
            _MobileNo = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False without writing if the name already exists. Otherwise it assigns a new
    ''' CompanyID and returns True only when exactly one row is inserted.
    ''' </summary>
    Public Function InsertCompany() As Boolean
        Database.Command.CommandText = "Select count(*)from Company_Master where CompanyName=?"
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection
        Database.Command.Parameters.Clear()
        Database.Command.Parameters.AddWithValue("CompanyName", If(_CompanyName, ""))
        If Database.Command.ExecuteScalar >= 1 Then
            Database.Command.Parameters.Clear()
            Return False
        Else
            Database.Command.Parameters.Clear()
            Database.Command.CommandText = "select Max(CompanyID)from Company_Master"
            ' An empty table makes Max return DBNull, giving ID 1; a highest ID of 12 gives 13.
            If IsDBNull(Database.Command.ExecuteScalar) Then
                _CompanyID = 1
            Else

                _CompanyID = CType(Database.Command.ExecuteScalar, Integer)
                _CompanyID = _CompanyID + 1
            End If
            Database.Command.Parameters.Clear()
            ' The ten values fill the placeholders in the order they are added, and that order
            ' must follow the table's column order.
            Database.Command.CommandText = "Insert into Company_Master values(?,?,?,?,?,?,?,?,?,?)"
            Database.Command.Parameters.AddWithValue("CompanyID", _CompanyID.ToString)
            Database.Command.Parameters.AddWithValue("CompanyName", If(_CompanyName, ""))
            Database.Command.Parameters.AddWithValue("Address1", If(_Address1, ""))
            Database.Command.Parameters.AddWithValue("Address2", If(_Address2, ""))
            Database.Command.Parameters.AddWithValue("City", If(_City, ""))
            Database.Command.Parameters.AddWithValue("Pincode", If(_Pincode, ""))
            Database.Command.Parameters.AddWithValue("PhoneNo", If(_PhoneNo, ""))
            Database.Command.Parameters.AddWithValue("MobileNo", If(_MobileNo, ""))
            ' This is the same Database.CurrentUserID value that bookmark rows store as UserID.
            Database.Command.Parameters.AddWithValue("UserID", Database.CurrentUserID.ToString)
            ' EdittedDate gets only the time of day as a long time string, without the date.
            Database.Command.Parameters.AddWithValue("EdittedDate", Now.ToLongTimeString)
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
    ''' Reloads Company_Master in Database.DataSet with every company row, clearing old rows first
    ''' because Fill adds to an existing table.
    ''' </summary>
    Public Function selectCompanyInfo() As Boolean
        Try
            Database.InsertCommand.CommandText = "select * from Company_Master"
            Database.InsertCommand.CommandType = CommandType.Text
            Database.InsertCommand.Connection = Database.Connection
            Database.DataAdapter.SelectCommand = Database.InsertCommand
            If Database.DataSet.Tables.Contains("Company_Master") Then
                Database.DataSet.Tables("Company_Master").Clear()
            End If
            Database.DataAdapter.Fill(Database.DataSet, "Company_Master")
        Catch ex As Exception
            ' Any exception ends here in a message box and does not reach the caller.
            MsgBox("Error Occured, Call Administrator ! ", MsgBoxStyle.Critical, "Error !")
        End Try
    End Function

    ''' <summary>
    ''' Proceeds when the name is unused or already belongs to this CompanyID, and returns False
    ''' when another company holds it.
    ''' </summary>
    Public Function UpdateCompany() As Boolean
        Database.DeleteCommand.CommandText = "Select count(*)from Company_Master where CompanyName=?"
        Database.DeleteCommand.CommandType = CommandType.Text
        Database.DeleteCommand.Connection = Database.Connection
        Database.DeleteCommand.Parameters.Clear()
        Database.DeleteCommand.Parameters.AddWithValue("CompanyName", If(_CompanyName, ""))
        ' The empty branch means a count below 1: the name is free, and control falls through to
        ' the update.
        If Database.DeleteCommand.ExecuteScalar < 1 Then
        Else
            ' Example: renaming company 3 to a name held only by company 5 gives a first count of
            ' 1 and a count of 0 here, so False is returned.
            Database.DeleteCommand.CommandText = "Select count(*)from Company_Master where CompanyName=? and CompanyID=?"
            Database.DeleteCommand.Parameters.Clear()
            Database.DeleteCommand.Parameters.AddWithValue("CompanyName", If(_CompanyName, ""))
            Database.DeleteCommand.Parameters.AddWithValue("CompanyID", _CompanyID)
            ' Empty branch: the name is this company's own, so an update that keeps the name is
            ' allowed.
            If Database.DeleteCommand.ExecuteScalar >= 1 Then
            Else
                Database.DeleteCommand.Parameters.Clear()
                Return False
            End If
        End If
        ' Parameters from whichever check ran last are still attached, so they are cleared before
        ' the update's ten are added.
        Database.DeleteCommand.Parameters.Clear()
        Database.DeleteCommand.CommandText = "Update Company_Master set CompanyName=?,Address1=?,Address2=?,City=?,Pincode=?,PhoneNo=?,MobileNo=?,UserID=?,EdittedDate=? where CompanyID=?"
        Database.DeleteCommand.Parameters.AddWithValue("CompanyName", If(_CompanyName, ""))
        Database.DeleteCommand.Parameters.AddWithValue("Address1", If(_Address1, ""))
        Database.DeleteCommand.Parameters.AddWithValue("Address2", If(_Address2, ""))
        Database.DeleteCommand.Parameters.AddWithValue("City", If(_City, ""))
        Database.DeleteCommand.Parameters.AddWithValue("Pincode", If(_Pincode, ""))
        Database.DeleteCommand.Parameters.AddWithValue("PhoneNo", If(_PhoneNo, ""))
        Database.DeleteCommand.Parameters.AddWithValue("MobileNo", If(_MobileNo, ""))
        Database.DeleteCommand.Parameters.AddWithValue("UserID", Database.CurrentUserID.ToString)
        Database.DeleteCommand.Parameters.AddWithValue("EdittedDate", Now.ToLongTimeString)
        ' CompanyID goes last to fill the placeholder in the where clause.
        Database.DeleteCommand.Parameters.AddWithValue("CompanyID", _CompanyID)
        ' An ID with no row affects nothing, so False is returned.
        If Database.DeleteCommand.ExecuteNonQuery = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If
    End Function
End Class
