Imports App

''' <summary>
''' The signed-in user's bookmarks: bookmark the practice question shown, and list, open, rename and delete.
''' </summary>
Public Class BookmarksForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One BookmarkClass instance carries the selected bookmark across all handlers. A
    ''' propBookmarkID of 0 means no row is selected, and Open, Rename and Delete then do nothing.
    ''' </summary>
    Dim Bookmark As New BookmarkClass
    ''' <summary>
    ''' The grid is read-only with full-row selection, and its rows come from the DataSet table that
    ''' ShowBookmarks binds, so the grid is never edited directly.
    ''' </summary>
    Friend WithEvents BookmarksGrid As New DataGridView With {.Location = New Point(12, 12), .Size = New Size(460, 150), .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
    Friend WithEvents NameTextBox As New TextBox With {.Location = New Point(90, 172), .Width = 380}
    Friend WithEvents NoteTextBox As New TextBox With {.Location = New Point(90, 200), .Width = 380}
    Friend WithEvents AddButton As New Button With {.Location = New Point(90, 232), .Text = "Add"}
    Friend WithEvents OpenButton As New Button With {.Location = New Point(170, 232), .Text = "Open"}
    Friend WithEvents RenameButton As New Button With {.Location = New Point(250, 232), .Text = "Rename"}
    Friend WithEvents DeleteButton As New Button With {.Location = New Point(330, 232), .Text = "Delete"}

    Public Sub New()
        Me.Text = "Bookmarks"
        Me.ClientSize = New Size(485, 270)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Controls.Add(New Label With {.Text = "Name", .Location = New Point(12, 175), .AutoSize = True})
        Me.Controls.Add(New Label With {.Text = "Note", .Location = New Point(12, 203), .AutoSize = True})
        Me.Controls.AddRange({BookmarksGrid, NameTextBox, NoteTextBox, AddButton, OpenButton, RenameButton, DeleteButton})
    End Sub

    Private Sub BookmarksForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowBookmarks()
    End Sub

    ''' <summary>
    ''' Reloads the user's bookmarks into the shared DataSet table and rebinds the grid. It then
    ''' clears the selection, so after every add, rename or delete the user must click a row again
    ''' before Open, Rename or Delete acts.
    ''' </summary>
    Private Sub ShowBookmarks()
        Bookmark.selectBookmarksForCurrentUser()
        BookmarksGrid.DataSource = Database.DataSet.Tables("Bookmark_Table")
        ' Resetting the ID here means the ID of a deleted row cannot be used by a later Rename or
        ' Delete.
        Bookmark.propBookmarkID = 0
    End Sub

    Private Sub BookmarksGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles BookmarksGrid.CellClick
        ' Clicking a header gives RowIndex -1, which has no bound row to read.
        If e.RowIndex < 0 Then Exit Sub
        ' The row is reached through its DataRowView, which works because ShowBookmarks binds the
        ' grid to a DataTable.
        Dim row = DirectCast(BookmarksGrid.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
        Bookmark.propBookmarkID = row("BookmarkID")
        Bookmark.propMarkedQuestionID = row("MarkedQuestionID")
        NameTextBox.Text = row("BookmarkName").ToString
        NoteTextBox.Text = row("AboutBookmark").ToString
    End Sub

    Private Sub AddButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddButton.Click
        ' The question to bookmark comes from the practice form, so Add needs that form to exist.
        If Not PracticeForm.Created Then
            MsgBox("Start learning to bookmark a question", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Exit Sub
        End If
        Bookmark.propModuleName = "Practice"
        Bookmark.propBookmarkName = NameTextBox.Text.Trim
        Bookmark.propAboutBookmark = NoteTextBox.Text.Trim
        ' Only the shown question's ID is stored, under the fixed module name set above.
        Bookmark.propMarkedQuestionID = PracticeForm.CurrentQuestionID
        Bookmark.AddNewBookmark()
        ShowBookmarks()
    End Sub

    Private Sub OpenButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenButton.Click
        If Bookmark.propBookmarkID = 0 Then Exit Sub
        ' AndAlso keeps ShowQuestionID from running when the practice form has not been created.
        ' The bookmarks form closes only when ShowQuestionID returns True; otherwise the message
        ' is shown and the form stays open.
        If PracticeForm.Created AndAlso PracticeForm.ShowQuestionID(Bookmark.propMarkedQuestionID) Then
            Me.Close()
        Else
            MsgBox("This question is not among the questions being practised", MsgBoxStyle.Exclamation, Database.DialogTitle)
        End If
    End Sub

    Private Sub RenameButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RenameButton.Click
        If Bookmark.propBookmarkID = 0 Then Exit Sub
        ' Rename saves both boxes, so renaming with an empty note box also clears the saved note.
        Bookmark.propBookmarkName = NameTextBox.Text.Trim
        Bookmark.propAboutBookmark = NoteTextBox.Text.Trim
        Bookmark.UpdateBookmark()
        ShowBookmarks()
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        If Bookmark.propBookmarkID = 0 Then Exit Sub
        ' Deletes the bookmark whose ID was set by the last row click; ShowBookmarks then resets
        ' that ID to 0.
        Bookmark.DeleteBookmark()
        ShowBookmarks()
    End Sub
End Class
