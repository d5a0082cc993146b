Imports MySql.Data.MySqlClient
Imports App

''' <summary>
''' Check online for new questions: fetches the online server's questions above the local highest index
''' into the local Questions table, on the pattern of the upload forms (an internet check, then the
''' online server of Database.DefaultTitle).
''' </summary>
Public Class DownloadNewQuestionOnlineForm
    Inherits System.Windows.Forms.Form

    ''' <summary>False: new questions are inserted; True (DownloadModifiedQuestionOnlineForm): changed ones are updated.</summary>
    Protected ChangedQuestions As Boolean
    ''' <summary>
    ''' Shows the rows fetched by the last run.
    ''' </summary>
    Friend WithEvents QuestionsGrid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
    Friend WithEvents DownloadButton As New Button With {.Dock = DockStyle.Top, .Height = 30, .Text = "Check online for new questions"}

    Public Sub New()
        Me.Text = "New questions online"
        Me.ClientSize = New Size(800, 400)
        Me.Controls.AddRange({QuestionsGrid, DownloadButton})
    End Sub

    ''' <summary>
    ''' The steps run in order: internet check, read the local highest index, open the online
    ''' connection, fetch, then save each row locally before binding the grid.
    ''' </summary>
    Private Sub DownloadButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DownloadButton.Click
        If Not UploadNewQuestionOnlineForm.HaveInternetConnection() Then
            MsgBox("This computer is not connected to the internet :(. Please connect to the internet and try this operation again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Database.DialogTitle)
            Exit Sub
        End If
        Database.Command.Parameters.Clear()
        ' coalesce makes an empty local table give 0, so every online question with an index above
        ' 0 counts as new.
        Database.Command.CommandText = "Select coalesce(Max(QuestionIndex), 0) From Questions"
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection
        Dim lastLocalIndex = Database.Command.ExecuteScalar()
        Dim fetched As New DataTable
        ' End Using disposes the online connection before the local saves run, so the fetched rows
        ' live only in the DataTable from then on.
        Using onlineConnection As New MySqlConnection With {.ConnectionString = Database.DefaultTitle}
            Try
                onlineConnection.Open()
            Catch ex As Exception
                MsgBox("Could not connect to the Internet. Make sure you are connected to the internet or Try again later.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Online Connection Error")
                Exit Sub
            End Try
            ' This comparison is the only difference between the two modes. With a local highest
            ' index of 120, new mode fetches indexes 121 and up, and changed mode fetches those up
            ' to and including 120.
            Dim onlineCommand As New MySqlCommand("Select * from OnlineQuestionsDB where QuestionIndex " & If(ChangedQuestions, "<=", ">") & " @last order by QuestionIndex", onlineConnection)
            onlineCommand.Parameters.AddWithValue("@last", lastLocalIndex)
            Call New MySqlDataAdapter(onlineCommand).Fill(fetched)
        End Using
        ' Each row is written by its own statement, with one ExecuteNonQuery per row.
        For Each row As DataRow In fetched.Rows
            SaveLocally(row)
        Next
        QuestionsGrid.DataSource = fetched
        MsgBox(fetched.Rows.Count & " questions fetched", MsgBoxStyle.Information, Database.DialogTitle)
    End Sub

    ''' <summary>Inserts a new question, or updates a changed one, in the local Questions table by its index.</summary>
    Private Sub SaveLocally(ByVal row As DataRow)
        ' The column list is built from the fetched table's own columns, so the local Questions
        ' table needs a same-named column for each one. QuestionIndex is held back so it can serve
        ' as the key in the update and the last value in the insert.
        Dim columns = row.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).Where(Function(c) c <> "QuestionIndex").ToList()
        Database.Command.Parameters.Clear()
        If ChangedQuestions Then
            Database.Command.CommandText = "update Questions set " & String.Join(", ", columns.Select(Function(c) c & " = ?")) & " where QuestionIndex = ?"
        Else
            ' Inserts set Flag to 0 themselves. Parameters are added in column-list order with
            ' QuestionIndex last, matching the placeholder order. For example, columns Q and A
            ' give "update Questions set Q = ?, A = ? where QuestionIndex = ?".
            Database.Command.CommandText = "insert into Questions (" & String.Join(", ", columns) & ", Flag, QuestionIndex) values (" & String.Join(", ", columns.Select(Function(c) "?")) & ", 0, ?)"
        End If
        For Each c In columns
            Database.Command.Parameters.AddWithValue(c, row(c))
        Next
        Database.Command.Parameters.AddWithValue("QuestionIndex", row("QuestionIndex"))
        Database.Command.ExecuteNonQuery()
        ' Clears the parameters so the shared command carries none into its next use.
        Database.Command.Parameters.Clear()
    End Sub
End Class
