' Stand-in for the SQL Anywhere ADO.NET provider (iAnywhere.Data.SQLAnywhere), which cannot be had here.
' Every call is handed on to MySqlConnector against the MariaDB server named by the application's
' setting "SQLAnywhere.ConnectionString" (App.config), since the connection string the program builds is hidden.
' Positional "?" markers bind parameters by position; otherwise parameters bind by name (SqlParameter objects too).
Imports System.Configuration
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports MySqlConnector

Namespace iAnywhere.Data.SQLAnywhere

    Public Class SAConnection
        Friend ReadOnly Inner As New MySqlConnection()

        ''' <summary>What the program sets is kept; Open connects with the setting that points at this machine.</summary>
        Public Property ConnectionString As String

        Public Sub Open()
            Inner.ConnectionString = ConfigurationManager.AppSettings("SQLAnywhere.ConnectionString")
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class SAParameter
        Public Property ParameterName As String = ""
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class SAParameterCollection
        Friend ReadOnly Items As New List(Of SAParameter)

        ''' <summary>Takes an SAParameter or any DbParameter (System.Data.SqlClient.SqlParameter) by its name and value.</summary>
        Public Function Add(ByVal value As Object) As Integer
            Dim db = TryCast(value, DbParameter)
            Items.Add(If(db Is Nothing, DirectCast(value, SAParameter), New SAParameter(db.ParameterName, db.Value)))
            Return Items.Count - 1
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As SAParameter
            Dim p As New SAParameter(name, value)
            Items.Add(p)
            Return p
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub
    End Class

    Public Class SACommand
        Public Property CommandText As String = ""
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As SAConnection
        Public ReadOnly Property Parameters As New SAParameterCollection

        Public Function CreateParameter() As SAParameter
            Return New SAParameter()
        End Function

        ''' <summary>Builds the MySqlConnector command: "?" markers outside quotes become @p0, @p1 ... in order.</summary>
        Friend Function ToMySql() As MySqlCommand
            Dim cmd As New MySqlCommand() With {.Connection = Connection.Inner, .CommandType = CommandType}
            Dim sql As New StringBuilder()
            Dim quote As Char = Nothing
            Dim position As Integer = 0
            For Each c As Char In CommandText
                If quote <> Nothing Then
                    If c = quote Then quote = Nothing
                ElseIf c = "'"c OrElse c = """"c OrElse c = "`"c Then
                    quote = c
                ElseIf c = "?"c AndAlso CommandType = CommandType.Text Then
                    sql.Append("@p" & position)
                    position += 1
                    Continue For
                End If
                sql.Append(c)
            Next
            cmd.CommandText = sql.ToString().Replace("CURRENT DATE", "CURRENT_DATE").Replace("current date", "CURRENT_DATE")
            For i As Integer = 0 To Parameters.Items.Count - 1
                Dim p = Parameters.Items(i)
                Dim name = If(position > 0, "@p" & i, If(p.ParameterName.StartsWith("@"), p.ParameterName, "@" & p.ParameterName))
                cmd.Parameters.AddWithValue(name, If(p.Value, DBNull.Value))
            Next
            Return cmd
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd = ToMySql()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd = ToMySql()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function
    End Class

    Public Class SADataAdapter
        Public Property SelectCommand As SACommand

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using cmd = SelectCommand.ToMySql(), adapter As New MySqlDataAdapter(cmd)
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

End Namespace
