' Stand-in for the SQL Anywhere ADO.NET provider (iAnywhere.Data.SQLAnywhere), which cannot be had here.
' Every call is handed on to MySqlConnector against the MariaDB server named by the application's
' setting "SQLAnywhere.ConnectionString" (App.config), since the connection string the program builds is hidden.
' Positional "?" markers bind parameters by position; otherwise parameters bind by name (SqlParameter objects too).
Imports System.Configuration
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Text.RegularExpressions
Imports MySqlConnector

Namespace iAnywhere.Data.SQLAnywhere

    Public Class SAConnection
        ''' <summary>
        ''' Unlike the provider's SAConnection, this class does not derive from DbConnection and has
        ''' only Open and Close, so it cannot be passed where a DbConnection is expected.
        ''' </summary>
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

    ''' <summary>A parameter as ADO.NET's DbParameter; only its name and value reach MariaDB.</summary>
    Public Class SAParameter
        Inherits DbParameter
        ''' <summary>
        ''' DbType, Size and Direction are stored but never sent on, unlike in the provider: output
        ''' parameters get no value back, and MariaDB sees each value with the type MySqlConnector
        ''' infers from it.
        ''' </summary>
        Public Overrides Property DbType As DbType = DbType.String
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Overrides Sub ResetDbType()
            DbType = DbType.String
        End Sub
    End Class

    ''' <summary>The command's parameters, in order, as ADO.NET's DbParameterCollection.</summary>
    Public Class SAParameterCollection
        Inherits DbParameterCollection
        Friend ReadOnly Items As New List(Of SAParameter)

        ''' <summary>Takes an SAParameter or any DbParameter (System.Data.SqlClient.SqlParameter) by its name and value.</summary>
        Public Overrides Function Add(ByVal value As Object) As Integer
            Dim db = DirectCast(value, DbParameter)
            Items.Add(If(TryCast(value, SAParameter), New SAParameter(db.ParameterName, db.Value)))
            Return Items.Count - 1
        End Function

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As SAParameter
            Dim p As New SAParameter(name, value)
            Items.Add(p)
            Return p
        End Function

        Public Overrides Sub Clear()
            Items.Clear()
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return Items
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return Items.IndexOf(TryCast(value, SAParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return Items.FindIndex(Function(p) p.ParameterName = parameterName)
        End Function

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return Items(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return Items(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            Items(index) = DirectCast(value, SAParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            Items(IndexOf(parameterName)) = DirectCast(value, SAParameter)
        End Sub

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            Items.Insert(index, DirectCast(value, SAParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            Items.Remove(DirectCast(value, SAParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            Items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            Items.RemoveAt(IndexOf(parameterName))
        End Sub

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each value As Object In values
                Add(value)
            Next
        End Sub

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            DirectCast(Items, ICollection).CopyTo(array, index)
        End Sub
    End Class

    ''' <summary>A command as ADO.NET's DbCommand, run by MariaDB.</summary>
    Public Class SACommand
        Inherits DbCommand
        Private ReadOnly _parameters As New SAParameterCollection
        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandType As CommandType = CommandType.Text
        ''' <summary>
        ''' Not copied to the MySqlCommand, so a timeout set here has no effect.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        ''' <summary>
        ''' Kept but never handed to MySqlConnector, so commands do not run inside a transaction set
        ''' here, as they would with the provider.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction
        Public Shadows Property Connection As SAConnection

        Public Shadows ReadOnly Property Parameters As SAParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return If(Connection Is Nothing, Nothing, Connection.Inner)
            End Get
            Set(ByVal value As DbConnection)
                ' The provider's command accepts a connection through the base class; here that
                ' throws.
                Throw New NotSupportedException()
            End Set
        End Property

        Public Shadows Function CreateParameter() As SAParameter
            Return New SAParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New SAParameter()
        End Function

        ''' <summary>
        ''' Builds the MySqlConnector command: "?" markers outside quotes become @p0, @p1 ... in order, and the
        ''' SQL Anywhere forms that the program uses become MariaDB's: CURRENT DATE, ISNULL of a list
        ''' (COALESCE), and ALTER TABLE t ADD CONSTRAINT name DEFAULT v FOR col (a column default).
        ''' </summary>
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
            Dim text = sql.ToString().Replace("CURRENT DATE", "CURRENT_DATE").Replace("current date", "CURRENT_DATE")
            text = Regex.Replace(text, "\bisnull\s*\(", "coalesce(", RegexOptions.IgnoreCase)
            cmd.CommandText = Regex.Replace(text, "^\s*ALTER\s+TABLE\s+(\S+)\s+ADD\s+CONSTRAINT\s+\S+\s+DEFAULT\s+(.+?)\s+FOR\s+(\S+)\s*$",
                                            "ALTER TABLE $1 ALTER COLUMN $3 SET DEFAULT $2", RegexOptions.IgnoreCase)
            For i As Integer = 0 To Parameters.Items.Count - 1
                Dim p = Parameters.Items(i)
                Dim name = If(position > 0, "@p" & i, If(p.ParameterName.StartsWith("@"), p.ParameterName, "@" & p.ParameterName))
                cmd.Parameters.AddWithValue(name, If(p.Value, DBNull.Value))
            Next
            Return cmd
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using cmd = ToMySql()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>The rows affected by an INSERT, UPDATE or DELETE, and -1 for any other statement, as in ADO.NET.</summary>
        Public Overrides Function ExecuteNonQuery() As Integer
            Using cmd = ToMySql()
                Dim affected = cmd.ExecuteNonQuery()
                If CommandType = CommandType.Text AndAlso Not Regex.IsMatch(CommandText, "^\s*(insert|update|delete)\b", RegexOptions.IgnoreCase) Then Return -1
                Return affected
            End Using
        End Function

        Public Overrides Sub Cancel()
            ' Cancel and Prepare throw here, though the provider's command supports both.
            Throw New NotSupportedException()
        End Sub

        Public Overrides Sub Prepare()
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            ' ExecuteReader therefore throws; the provider returns a data reader.
            Throw New NotSupportedException()
        End Function
    End Class

    Public Class SADataAdapter
        ''' <summary>
        ''' Only Fill(DataSet, String) exists; the provider's adapter is a DbDataAdapter with Update
        ''' and the other Fill overloads.
        ''' </summary>
        Public Property SelectCommand As SACommand

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using cmd = SelectCommand.ToMySql(), adapter As New MySqlDataAdapter(cmd)
                Return adapter.Fill(dataSet, srcTable)
            End Using
        End Function
    End Class

End Namespace
