' Holds one bookmark's fields and adds, lists, deletes and updates Bookmark_Table rows through the
' command, adapter and data set objects shared on Database. Callers set the properties, then call
' a method. Each method sets up its command afresh, runs it and clears its parameters before
' returning normally, so the next user of that shared command starts empty. AddNewBookmark chooses
' the new BookmarkID and stores it back in the object. The list method loads rows into the data
' set instead of returning them.
Imports App

Public Class BookmarkClass
    Private _BookmarkID As Integer
    Private _ModuleName As String
    Private _BookmarkName As String
    Private _AboutBookmark As String
    Private _MarkedQuestionID As Integer

    Property propBookmarkID() As Integer
        Get
            Return _BookmarkID
        End Get
        Set(ByVal value As Integer)
            _BookmarkID = value
        End Set
    End Property

    Property propModuleName() As String
        Get
            Return _ModuleName
        End Get
        Set(ByVal value As String)
            _ModuleName = value
        End Set
    End Property

    Property propBookmarkName() As String
        Get
            Return _BookmarkName
        End Get
        Set(ByVal value As String)
            _BookmarkName = value
        End Set
    End Property

    Property propAboutBookmark() As String
        Get
            Return _AboutBookmark
        End Get
        Set(ByVal value As String)
            _AboutBookmark = value
        End Set
    End Property

    Property propMarkedQuestionID() As Integer
        Get
            Return _MarkedQuestionID
        End Get
        Set(ByVal value As Integer)
            _MarkedQuestionID = value
        End Set
    End Property

    ''' <summary>
    ''' Takes the current highest BookmarkID plus one and inserts a single row, returning True only
    ''' when exactly one row is written.
    ''' </summary>
    Public Function AddNewBookmark() As Boolean
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection
        Database.Command.Parameters.Clear()
        Database.Command.CommandText = "select Max(BookmarkID)from Bookmark_Table"

        ' Max yields DBNull on an empty table, so the first bookmark gets 1; with a highest ID of
        ' 7, the scalar is read again and 8 is used.
        If IsDBNull(Database.Command.ExecuteScalar) Then
            _BookmarkID = 1
        Else

            _BookmarkID = CType(Database.Command.ExecuteScalar, Integer)
            _BookmarkID = _BookmarkID + 1
        End If
        Database.Command.Parameters.Clear()
        ' The seven values fill the placeholders in the order they are added below, and that order
        ' must follow the table's column order.
        Database.Command.CommandText = "Insert into Bookmark_Table values(?,?,?,?,?,?,?)"
        Database.Command.Parameters.AddWithValue("BookmarkID", _BookmarkID.ToString)
        ' A property left as Nothing is stored as an empty string.
        Database.Command.Parameters.AddWithValue("ModuleName", If(_ModuleName, ""))
        Database.Command.Parameters.AddWithValue("BookmarkName", If(_BookmarkName, ""))
        Database.Command.Parameters.AddWithValue("AboutBookmark", If(_AboutBookmark, ""))
        Database.Command.Parameters.AddWithValue("MarkedQuestionID", _MarkedQuestionID.ToString)
        ' The UserID column is filled from Database.CurrentUserID, and the list query below filters on
        ' that same value.
        Database.Command.Parameters.AddWithValue("UserID", Database.CurrentUserID.ToString)
        Database.Command.Parameters.AddWithValue("BookmarkedDate", Now)
        If Database.Command.ExecuteNonQuery = 1 Then
            Database.Command.Parameters.Clear()
            Return True
        Else
            Database.Command.Parameters.Clear()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reloads Bookmark_Table in Database.DataSet with the current user's rows, sorted by name.
    ''' </summary>
    Public Function selectBookmarksForCurrentUser() As Boolean
        Database.InsertCommand.CommandText = "select * from Bookmark_Table where UserID=? order by BookmarkName"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.InsertCommand.Parameters.Clear()
        Database.InsertCommand.Parameters.AddWithValue("UserID", Database.CurrentUserID)
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        ' Fill adds to an existing table, so old rows are cleared first to avoid duplicates.
        If Database.DataSet.Tables.Contains("Bookmark_Table") Then
            Database.DataSet.Tables("Bookmark_Table").Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, "Bookmark_Table")
        Database.InsertCommand.Parameters.Clear()
    End Function

    ''' <summary>
    ''' Removes the row matching propBookmarkID; an unknown ID affects no rows and yields False.
    ''' </summary>
    Public Function DeleteBookmark() As Boolean
        Database.SelectCommand.CommandText = "Delete from Bookmark_Table where BookmarkID=?"

        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection
        Database.SelectCommand.Parameters.Clear()
        Database.SelectCommand.Parameters.AddWithValue("BookmarkID", _BookmarkID)
        If Database.SelectCommand.ExecuteNonQuery = 1 Then
            Database.SelectCommand.Parameters.Clear()
            Return True
        Else
            Database.SelectCommand.Parameters.Clear()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Changes only the name, description and date, and the other columns keep their stored values.
    ''' Name and description get no Nothing substitution here, so both must be set before calling.
    ''' </summary>
    Public Function UpdateBookmark() As Boolean
        Database.DeleteCommand.CommandText = "Update Bookmark_Table set BookmarkName=?,AboutBookmark=?,BookmarkedDate=? where BookmarkID=?"
        Database.DeleteCommand.CommandType = CommandType.Text
        Database.DeleteCommand.Connection = Database.Connection
        Database.DeleteCommand.Parameters.Clear()
        Database.DeleteCommand.Parameters.AddWithValue("BookmarkName", _BookmarkName.ToString)
        Database.DeleteCommand.Parameters.AddWithValue("AboutBookmark", _AboutBookmark.ToString)
        Database.DeleteCommand.Parameters.AddWithValue("BookmarkedDate", Now)
        ' BookmarkID goes last to fill the placeholder in the where clause.
        Database.DeleteCommand.Parameters.AddWithValue("BookmarkID", _BookmarkID)
        If Database.DeleteCommand.ExecuteNonQuery = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If
    End Function
End Class
