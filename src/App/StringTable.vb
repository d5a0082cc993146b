' Stand-in for the program's table of hidden strings. It decodes nothing and holds no texts: each id gives
' a placeholder that names it, the same for the same id and different for each id, so that a name used on
' both sides under one id still agrees. What needs a hidden string's real text (SQL, column and procedure
' names, the online connection string, the licence end date) fails where it reads it.
Namespace Global.App
    Public Module StringTable
        Public Function ReadString(ByVal id As Integer) As String
            Return "[StringTable " & id & "]"
        End Function
    End Module
End Namespace
