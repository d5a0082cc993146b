Imports App

''' <summary>
''' Report an error in the practice question shown; lists the signed-in user's reports.
''' </summary>
Public Class ErrorReportForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller supplies the reporter and the location, which stay fixed for the form's life, so
    ''' every report sent from this form is filed under the same location.
    ''' </summary>
    Private ReadOnly _errorsReporter As ErrorsReportedClass
    Private ReadOnly _location As String
    Friend WithEvents ReportsGrid As New DataGridView With {.Location = New Point(12, 12), .Size = New Size(460, 150), .ReadOnly = True, .AllowUserToAddRows = False}
    Friend WithEvents MessageTextBox As New TextBox With {.Location = New Point(12, 172), .Size = New Size(460, 50), .Multiline = True}
    Friend WithEvents ReportButton As New Button With {.Location = New Point(12, 230), .Text = "Report"}

    Public Sub New(ByVal errorsReporter As ErrorsReportedClass, ByVal location As String)
        _errorsReporter = errorsReporter
        _location = location
        Me.Text = "Report an error"
        Me.ClientSize = New Size(485, 265)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.Controls.AddRange({ReportsGrid, MessageTextBox, ReportButton})
    End Sub

    Private Sub ErrorReportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the existence check returns Nothing, the table is created before the first select, so
        ' the form works on a database that has never held a report.
        If _errorsReporter.ErrorsReportedTableExistsOrNot() Is Nothing Then _errorsReporter.CreateErrorsReportedTable()
        ShowReports()
    End Sub

    ''' <summary>
    ''' Reloads the current user's reports and rebinds the grid to them.
    ''' </summary>
    Private Sub ShowReports()
        _errorsReporter.selectErrorsReportedFromErrorsReportedTableForCurrentUser()
        ReportsGrid.DataSource = Database.DataSet.Tables("ErrorsReported")
    End Sub

    Private Sub ReportButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReportButton.Click
        ' An empty or whitespace-only message is ignored without any notice.
        If MessageTextBox.Text.Trim.Length = 0 Then Exit Sub
        _errorsReporter.InsertErrorReport(_location, MessageTextBox.Text.Trim)
        ' The box is cleared only after the insert, and the list is then reloaded to show the new
        ' report.
        MessageTextBox.Text = ""
        ShowReports()
    End Sub
End Class
