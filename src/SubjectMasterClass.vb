Option Explicit On
Imports System.Data
Imports iAnywhere.Data.SQLAnywhere
Imports App
Public Class SubjectMasterClass
    ''' <summary>
    ''' Holds the key used by DeleteSubject and UpdateSubject. InsertSubject overwrites it with the
    ''' newly assigned ID, so after a successful insert propSubjectID reports the new row's key.
    ''' </summary>
    Private psubjectid As Integer
    Private psubjectname As String
    ''' <summary>
    ''' Comma-separated course IDs pasted verbatim into an IN list, e.g. "3,5,9" gives "CourseID in
    ''' (3,5,9)". It must hold at least one numeric ID for the query to parse.
    ''' </summary>
    Private pcourseidlist As String
    ''' <summary>
    ''' Scopes the duplicate-name check, the inserted and updated CourseID, and the per-course
    ''' selection.
    ''' </summary>
    Private pcourseid As Integer


    Public Property propSubjectID() As Integer
        Get
            Return psubjectid
        End Get
        Set(ByVal value As Integer)
            psubjectid = value
        End Set
    End Property
    Public Property propSubjectName() As String
        Get
            Return psubjectname
        End Get
        Set(ByVal value As String)
            psubjectname = value
        End Set
    End Property
    Public Property propCourseIDList() As String
        Get
            Return pcourseidlist
        End Get
        Set(ByVal value As String)
            pcourseidlist = value
        End Set
    End Property
    Public Property propCourseID() As Integer
        Get
            Return pcourseid
        End Get
        Set(ByVal value As Integer)
            pcourseid = value
        End Set
    End Property
    ''' <summary>
    ''' Returns False without writing when the lookup below finds a subject with the same name in
    ''' the same course, i.e. when its first-column value is 1 or more. Otherwise it assigns the
    ''' next ID and inserts.
    ''' </summary>
    Public Function InsertSubject() As Boolean
        Database.Command.CommandText = "select * from Subjects where name=? and CourseID =" & pcourseid.ToString() & ""
        Database.Command.CommandType = System.Data.CommandType.Text
        Database.Command.Connection = Database.Connection
        Database.Command.Parameters.Clear()
        Database.Command.Parameters.AddWithValue("name", psubjectname)
        If Database.Command.ExecuteScalar >= 1 Then
            Database.Command.Parameters.Clear()
            Return False
        End If
        Database.Command.Parameters.Clear()
        Database.Command.CommandText = "select max(ID) from Subjects"
        ' max(ID) is NULL on an empty table, so the first subject gets ID 1. Otherwise the query
        ' is executed again to read the maximum and one is added, e.g. a maximum of 7 gives ID 8.
        If IsDBNull(Database.Command.ExecuteScalar) Then
            psubjectid = 1
        Else
            psubjectid = Database.Command.ExecuteScalar
            psubjectid = psubjectid + 1
        End If
        Database.Command.Parameters.Clear()
        ' SQL Anywhere binds ? markers by position, so the four AddWithValue calls below must stay
        ' in the order name, owner, lastupdatedby, lastupdated. ID and CourseID are concatenated
        ' into the text instead.
        Database.Command.CommandText = "insert into Subjects (ID,Name,CourseID,owner,lastupdatedby,lastupdated) values (" & psubjectid.ToString() & ",?," & pcourseid.ToString() & ",?,?,?)"
        Database.Command.Parameters.AddWithValue("name", psubjectname)
        Database.Command.Parameters.AddWithValue("owner", Database.CurrentUserID.ToString())
        Database.Command.Parameters.AddWithValue("lastupdatedby", Database.CurrentUserID.ToString())
        Database.Command.Parameters.AddWithValue("lastupdated", Now)
        ' Counts as success only when exactly one row was inserted. Parameters are cleared on both
        ' paths so the shared command starts empty for its next caller.
        If Database.Command.ExecuteNonQuery = 1 Then
            Database.Command.Parameters.Clear()
            Return True
        Else
            Database.Command.Parameters.Clear()
            Return False
        End If
    End Function
    Public Function selectSubjects() As Boolean
        Database.InsertCommand.CommandText = "select * from Subjects ORDER BY ID"
        Database.InsertCommand.CommandType = System.Data.CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        ' Fill adds rows to an existing table, so the table is emptied first to keep repeated
        ' calls from accumulating rows. Callers read the result from the "subjects" table of
        ' Database.DataSet; the method returns True whatever Fill loads.
        If Database.DataSet.Tables.Contains("subjects") Then Database.DataSet.Tables("subjects").Clear()
        Dim recordcount As Integer = Database.DataAdapter.Fill(Database.DataSet, "subjects")
        Return True
    End Function
    Public Function selectSubjectsOfTheCourse() As Boolean
        Database.InsertCommand.CommandText = "select * from Subjects where CourseID=" & pcourseid.ToString() & " ORDER BY ID"
        Database.InsertCommand.CommandType = System.Data.CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        ' Same reload pattern as selectSubjects, limited to pcourseid and stored in the
        ' "subjectsofcourse" table.
        If Database.DataSet.Tables.Contains("subjectsofcourse") Then Database.DataSet.Tables("subjectsofcourse").Clear()
        Dim recordcount As Integer = Database.DataAdapter.Fill(Database.DataSet, "subjectsofcourse")
        Database.InsertCommand.Parameters.Clear()
        Return True
    End Function
    Public Function selectSubjectsOfTheCoursesOfTheUniversity() As Boolean
        Database.InsertCommand.CommandText = "select * from Subjects where CourseID in (" & pcourseidlist & ") ORDER BY ID"
        Database.InsertCommand.CommandType = System.Data.CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        ' Same reload pattern, limited to the courses in pcourseidlist and stored in
        ' "subjectsofthecoursesoftheuniversity".
        If Database.DataSet.Tables.Contains("subjectsofthecoursesoftheuniversity") Then Database.DataSet.Tables("subjectsofthecoursesoftheuniversity").Clear()
        Dim recordcount As Integer = Database.DataAdapter.Fill(Database.DataSet, "subjectsofthecoursesoftheuniversity")
        Database.InsertCommand.Parameters.Clear()
        Return True
    End Function
    ''' <summary>
    ''' Refuses with False while any chapter still references this subject (a count of 1 or more).
    ''' Otherwise the delete reports True only if exactly one row was removed.
    ''' </summary>
    Public Function DeleteSubject() As Boolean
        Database.SelectCommand.CommandText = "select count() from Chapters where SubjectID=" & psubjectid.ToString() & ""
        Database.SelectCommand.CommandType = System.Data.CommandType.Text
        Database.SelectCommand.Connection = Database.Connection
        If Database.SelectCommand.ExecuteScalar >= 1 Then
            Database.SelectCommand.Parameters.Clear()
            Return False
        End If
        Database.SelectCommand.Parameters.Clear()
        Database.SelectCommand.CommandText = "delete Subjects where ID=" & psubjectid.ToString() & ""
        If Database.SelectCommand.ExecuteNonQuery = 1 Then
            Database.SelectCommand.Parameters.Clear()
            Return True
        Else
            Database.SelectCommand.Parameters.Clear()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Allows the update when no subject in the course has this name, or when the one that does is
    ''' this same ID (a subject keeping its own name). If another subject in the course holds the
    ''' name, it returns False.
    ''' </summary>
    Public Function UpdateSubject() As Boolean
        Database.DeleteCommand.CommandText = "select * from Subjects where name=? and CourseID =" & pcourseid.ToString() & ""
        Database.DeleteCommand.CommandType = System.Data.CommandType.Text
        Database.DeleteCommand.Connection = Database.Connection
        Database.DeleteCommand.Parameters.Clear()
        Database.DeleteCommand.Parameters.AddWithValue("name", psubjectname)
        If Database.DeleteCommand.ExecuteScalar < 1 Then

        Else
            ' The name parameter added for the first lookup is still attached, so this second
            ' lookup reuses it without re-adding.
            Database.DeleteCommand.CommandText = "select * from Subjects where name=? and ID=" & psubjectid.ToString() & " and CourseID=" & pcourseid.ToString() & ""
            If Database.DeleteCommand.ExecuteScalar >= 1 Then

            Else
                Database.DeleteCommand.Parameters.Clear()
                Return False
            End If
        End If
        ' Parameters are rebuilt so their positions match the ? markers: Name, lastupdatedby,
        ' lastupdated. The method returns True only when exactly one row changed.
        Database.DeleteCommand.CommandText = "update Subjects set Name=?,CourseID=" & pcourseid.ToString() & ",lastupdatedby=?,lastupdated=? where ID=" & psubjectid.ToString() & ""
        Database.DeleteCommand.Parameters.Clear()
        Database.DeleteCommand.Parameters.AddWithValue("name", psubjectname)
        Database.DeleteCommand.Parameters.AddWithValue("lastupdatedby", Database.CurrentUserID.ToString())
        Database.DeleteCommand.Parameters.AddWithValue("lastupdated", Now)
        If Database.DeleteCommand.ExecuteNonQuery = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If
    End Function
End Class
