Imports App

''' <summary>
''' Holds the tblVersionInfo data. The two version numbers are kept as strings and converted to and
''' from Decimal by their properties with CStr and CDec.
''' </summary>
Public Class VersionInfoClass
    Private versionIdValue As Integer
    Private dbVersionNumberValue As String
    Private softVersionNumberValue As String

    Sub New()

    End Sub

    Public Property propVersionID() As Integer
        Get
            Return versionIdValue
        End Get
        Set(ByVal Value As Integer)
            versionIdValue = Value
        End Set
    End Property

    Public Property propDBVersionNumber() As Decimal
        Get
            Return CDec(dbVersionNumberValue)
        End Get
        Set(ByVal Value As Decimal)
            dbVersionNumberValue = CStr(Value)
        End Set
    End Property

    Public Property propSoftVersionNumber() As Decimal
        Get
            Return CDec(softVersionNumberValue)
        End Get
        Set(ByVal Value As Decimal)
            softVersionNumberValue = CStr(Value)
        End Set
    End Property

    ''' <summary>
    ''' Reloads tblVersionInfo into the DataSet, clearing any existing table first so Fill does not
    ''' add the rows twice.
    ''' </summary>
    Function selectVersionInfo() As Boolean
        Database.InsertCommand.CommandText = "select * from tblVersionInfo"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand
        If (Database.DataSet.Tables.Contains("tblVersionInfo")) Then
            Database.DataSet.Tables("tblVersionInfo").Clear()
        End If

        Dim r As Integer = Database.DataAdapter.Fill(Database.DataSet, "tblVersionInfo")

    End Function

    ''' <summary>
    ''' Writes both version numbers, the current user id and the current time into the row with
    ''' VersionID 1. Returns True only when exactly one row changed.
    ''' </summary>
    Function UpdateVersionInfo() As Boolean
        Database.DeleteCommand.CommandText = "update tblVersionInfo set DBVersionNumber = ?,SoftVersionNumber = ?,visitID = " & Database.CurrentUserID.ToString() & ", dateOfAccess = ? where VersionID = 1 "
        Database.DeleteCommand.Parameters.Clear()
        ' The three values are added in the order of the ? markers: database version, software
        ' version, then access time. CDec parses the stored strings back to Decimal.
        Database.DeleteCommand.Parameters.AddWithValue("DBVersionNumber", CDec(dbVersionNumberValue))
        Database.DeleteCommand.Parameters.AddWithValue("SoftVersionNumber", CDec(softVersionNumberValue))
        Database.DeleteCommand.Parameters.AddWithValue("dateOfAccess", Now)

        Database.DeleteCommand.CommandType = CommandType.Text
        Database.DeleteCommand.Connection = Database.Connection

        If Database.DeleteCommand.ExecuteNonQuery() = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If
    End Function
End Class
