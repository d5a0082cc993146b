''' <summary>
''' A list item for a bound ComboBox: the text shown and the value it stands for.
''' </summary>
Public Class cValue
    Public ReadOnly Property DisplayName As String
    Public ReadOnly Property ShortName As String

    Public Sub New(ByVal display As String, ByVal value As String)
        DisplayName = display
        ShortName = value
    End Sub
End Class
