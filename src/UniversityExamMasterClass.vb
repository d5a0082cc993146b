Imports iAnywhere.Data.SQLAnywhere
Imports App


Public Class UniversityExamMasterClass

    ''' <summary>
    ''' InsertUniversityExam overwrites this with the ID it computes, and the delete and update
    ''' methods embed it as text in their SQL.
    ''' </summary>
    Dim _UniversityExamID As Integer
    Public Property propUniversityExamID() As Integer
        Get
            Return _UniversityExamID
        End Get
        Set(ByVal value As Integer)
            _UniversityExamID = value
        End Set
    End Property

    Dim _UniversityExamName As String
    Public Property propUniversityExamName() As String
        Get
            Return _UniversityExamName
        End Get
        Set(ByVal value As String)
            _UniversityExamName = value
        End Set
    End Property

    ''' <summary>
    ''' Embedded as text into the check, insert, update and per-course select queries.
    ''' </summary>
    Dim _CourseID As Integer
    Public Property propCourseID() As Integer
        Get
            Return _CourseID
        End Get
        Set(ByVal value As Integer)
            _CourseID = value
        End Set
    End Property

    'Insert
    Public Function InsertUniversityExam() As Boolean

        ' Builds a scalar query from string-table fragments, the name with each single quote
        ' doubled (O'Neil becomes O''Neil) and the course ID; a result of 1 or more stops the
        ' insert and returns False.
        Database.Command.CommandText = StringTable.ReadString(36769) & _
                                      Replace(_UniversityExamName, "'", "''") & StringTable.ReadString(3827) & _
                                      _CourseID.ToString & StringTable.ReadString(1272)
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection

        If Database.Command.ExecuteScalar >= 1 Then
            ' No parameters are ever added in this class; these clears only empty the shared
            ' command's collection.
            Database.Command.Parameters.Clear()
            Return False
        Else
            Database.Command.Parameters.Clear()
            Database.Command.CommandText = StringTable.ReadString(36905)
            ' The new ID is one more than the scalar result, or 1 when the result is DBNull; for
            ' example, a result of 41 gives 42. The query runs a second time to read the value.
            If IsDBNull(Database.Command.ExecuteScalar()) = True Then
                _UniversityExamID = 1
            Else
                _UniversityExamID = CInt(Database.Command.ExecuteScalar())
                _UniversityExamID = _UniversityExamID + 1
            End If

            Database.Command.Parameters.Clear()

            ' The insert text carries the computed ID, the escaped name, the course ID,
            ' Database.CurrentUserID and the time as Now.ToLongTimeString formats it in the
            ' current culture; True needs exactly one affected row.
            Database.Command.CommandText = StringTable.ReadString(37012) & _UniversityExamID.ToString & StringTable.ReadString(525) & _
                                          Replace(_UniversityExamName, "'", "''") & StringTable.ReadString(525) & _
                                          _CourseID.ToString & StringTable.ReadString(525) & _
                                          Database.CurrentUserID.ToString & StringTable.ReadString(525) & _
                                          Now.ToLongTimeString & StringTable.ReadString(532)
            If Database.Command.ExecuteNonQuery = 1 Then
                Database.Command.Parameters.Clear()
                Return True
            Else
                Database.Command.Parameters.Clear()
                Return False
            End If


        End If


    End Function

    'Select For Combo or Grid
    Public Function selectUniversityExams() As Boolean

        ' Uses the same fill pattern as the university selects: emptying the named table before
        ' Fill keeps repeated calls from accumulating rows.
        Database.InsertCommand.CommandText = StringTable.ReadString(37230)
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        If Database.DataSet.Tables.Contains(StringTable.ReadString(37992)) Then
            Database.DataSet.Tables(StringTable.ReadString(37992)).Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(37992))

    End Function

    Public Function selectUniversityExamsOfTheCourse() As Boolean

        ' propCourseID must be set first because it is concatenated into the query text; the
        ' result goes to its own DataSet table, which is cleared before each fill.
        Database.InsertCommand.CommandText = StringTable.ReadString(38033) & _
                                      _CourseID.ToString & _
                                      StringTable.ReadString(38134)
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        If Database.DataSet.Tables.Contains(StringTable.ReadString(38193)) Then
            Database.DataSet.Tables(StringTable.ReadString(38193)).Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, StringTable.ReadString(38193))
        Database.InsertCommand.Parameters.Clear()

    End Function

    'Delete
    Public Function DeleteUniversityExam() As Boolean
        ' Builds one scalar query that embeds the exam ID five times between string-table
        ' fragments; a result of 1 or more returns False and nothing is deleted.
        Database.SelectCommand.CommandText = StringTable.ReadString(38256) & _UniversityExamID.ToString & _
        StringTable.ReadString(38644) & _UniversityExamID.ToString & StringTable.ReadString(38733) & _UniversityExamID.ToString & _
        StringTable.ReadString(13706) & _UniversityExamID.ToString & StringTable.ReadString(38834) & _UniversityExamID.ToString & StringTable.ReadString(1272)

        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection

        If Database.SelectCommand.ExecuteScalar >= 1 Then
            Database.SelectCommand.Parameters.Clear()
            Return False
        Else
            Database.SelectCommand.Parameters.Clear()

            ' Runs only when the check returned less than 1, and reports True only for exactly one
            ' affected row, so an ID that matches no row gives False.
            Database.SelectCommand.CommandText = StringTable.ReadString(38921) & _UniversityExamID.ToString & StringTable.ReadString(1272)
            If Database.SelectCommand.ExecuteNonQuery = 1 Then
                Database.SelectCommand.Parameters.Clear()
                Return True
            Else
                Database.SelectCommand.Parameters.Clear()
                Return False
            End If
        End If
    End Function

    Public Function UpdateUniversityExam() As Boolean


        ' Reruns the insert's check on name and course. A result under 1 goes straight to the
        ' update; otherwise a second check that also embeds the exam ID must return 1 or more, or
        ' False is returned with nothing changed.
        Database.DeleteCommand.CommandText = StringTable.ReadString(36769) & _
                                        Replace(_UniversityExamName, "'", "''") & StringTable.ReadString(3827) & _
                                        _CourseID.ToString & StringTable.ReadString(1272)

        Database.DeleteCommand.CommandType = CommandType.Text
        Database.DeleteCommand.Connection = Database.Connection
        If Database.DeleteCommand.ExecuteScalar() < 1 Then

        Else
            ' Example: a first check of 1 and a second of 1 lets the update run, while a first
            ' check of 1 and a second of 0 returns False.
            Database.DeleteCommand.CommandText = StringTable.ReadString(36769) & _
                                        Replace(_UniversityExamName, "'", "''") & StringTable.ReadString(39034) & _
                                        _UniversityExamID.ToString & StringTable.ReadString(3827) & _
                                        _CourseID.ToString & StringTable.ReadString(1272)
            If Database.DeleteCommand.ExecuteScalar() >= 1 Then

            Else
                Database.DeleteCommand.Parameters.Clear()
                Return False
            End If


        End If

        ' The update text embeds the escaped name, the course ID, Database.CurrentUserID and the
        ' current time, with the exam ID placed last; True needs exactly one affected row.
        Database.DeleteCommand.CommandText = StringTable.ReadString(39083) & _
                                        Replace(_UniversityExamName, "'", "''") & StringTable.ReadString(36447) & _
                                        _CourseID.ToString & StringTable.ReadString(2456) & _
                                        Database.CurrentUserID.ToString & StringTable.ReadString(2483) & _
                                        Now.ToLongTimeString & StringTable.ReadString(39186) & _
                                        _UniversityExamID.ToString & StringTable.ReadString(1272)
        Database.DeleteCommand.Parameters.Clear()
        If Database.DeleteCommand.ExecuteNonQuery = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If
    End Function
End Class
