Option Explicit On
Imports System.Data
Imports App
''' <summary>
''' Loads the courses of one university: set propUniversityID first, then call
''' selectCoursesOfTheUniversity to fill the shared DataSet.
''' </summary>
Public Class CourseMasterClass
    Private puniversityid As Integer

    Public Property propUniversityID() As Integer
        Get
            Return puniversityid
        End Get
        Set(ByVal value As Integer)
            puniversityid = value
        End Set
    End Property
    Public Function selectCoursesOfTheUniversity() As Boolean
        ' The shared InsertCommand is reused here as a select command, and the single parameter
        ' added below fills the one placeholder.
        Database.InsertCommand.CommandText = "select * from Courses where UniversityID=? ORDER BY ID"
        Database.InsertCommand.CommandType = System.Data.CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.InsertCommand.Parameters.Clear()
        Database.InsertCommand.Parameters.AddWithValue("UniversityID", puniversityid)
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        ' An existing table is cleared first so Fill does not add rows to those of an earlier
        ' university. The table name comes from StringTable.ReadString(3525), the same id
        ' GC.CoursesTableName reads.
        If Database.DataSet.Tables.Contains(StringTable.ReadString(3525)) Then Database.DataSet.Tables(StringTable.ReadString(3525)).Clear()
        Dim recordcount As Integer = Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(3525))
        Database.InsertCommand.Parameters.Clear()
        ' Returns True only when at least one course row was loaded; a university with no courses
        ' returns False and leaves the table empty.
        Return recordcount > 0
    End Function
End Class
