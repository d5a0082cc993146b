Imports App

''' <summary>
''' Review of past results: the signed-in user's exam attempts.
''' </summary>
Public Class ExamResultsForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents ResultsGrid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

    Public Sub New()
        Me.Text = "Exam results"
        Me.ClientSize = New Size(800, 400)
        Me.Controls.Add(ResultsGrid)
    End Sub

    ''' <summary>
    ''' Each load builds a new reader for the signed-in user and fills the shared DataSet. The grid
    ''' binds to the table named by StringTable.ReadString(32278), so that select must fill a table
    ''' of that name.
    ''' </summary>
    Private Sub ExamResultsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim results As New ReViewExamResultClass
        results.propExamUserID = Database.CurrentUserID
        results.SelectExamAttemptRecordsForSpecifiedUserID()
        ResultsGrid.DataSource = Database.DataSet.Tables(StringTable.ReadString(32278))
    End Sub
End Class
