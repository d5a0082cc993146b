' Loads, counts, inserts, updates and deletes lesson rows through the shared command, adapter and
' DataSet objects held by Database. Callers first set the prop properties, and each method builds
' its SQL text from them and runs it. Insert and update first check for a lesson with the same
' name in the subject, and delete first counts rows in other tables that point at the lesson. Each
' of these three reports success as a Boolean from the affected row count. The select methods
' clear and refill a named DataSet table, and because the command objects are shared, every method
' sets CommandText, CommandType and Connection before executing.
Imports App

''' <summary>
''' The properties are the inputs to every method, and InsertLesson also writes propLessonID with
''' the key it assigns.
''' </summary>
Public Class LessonMasterClass
    Public Property propLessonID As Integer
    Public Property propLessonName As String
    Public Property propDisplayOrder As Integer
    ''' <summary>
    ''' Spliced directly after " in " by selectLessonsOfSubjectsOfCoursesOfTheUniversity, so it must
    ''' already be a parenthesised list such as "(3,5)".
    ''' </summary>
    Public Property propSubjectIDList As String
    Public Property propSubjectID As Integer

    ''' <summary>
    ''' Returns False without inserting when the subject already has a lesson with this name;
    ''' otherwise it assigns the next key and inserts the row.
    ''' </summary>
    Public Function InsertLesson() As Boolean
        With Database.Command
            .CommandText = "Select Count(*) from " + Database.tLessons + " where " + Database.fLessonName + "=? and " + Database.fSubjectID + "=" + propSubjectID.ToString + ";"
            .CommandType = CommandType.Text
            .Connection = Database.Connection
            .Parameters.Clear()
            .Parameters.AddWithValue("LessonName", propLessonName)
            ' The name is bound to the "?" placeholder; the subject is inserted as literal text,
            ' so the check is per subject and the same name may exist under another subject.
            If .ExecuteScalar >= 1 Then
                .Parameters.Clear()
                Return False
            Else
                .Parameters.Clear()
                .CommandText = "Select max(" + Database.fLessonID + ") from " + Database.tLessons + ";"
                ' Max over an empty table yields NULL, so the first lesson gets 1; otherwise the
                ' maximum is read again and incremented, e.g. a highest key of 7 gives 8.
                If IsDBNull(.ExecuteScalar) Then
                    propLessonID = 1
                Else
                    propLessonID = .ExecuteScalar
                    propLessonID = propLessonID + 1
                End If
                .Parameters.Clear()
                ' No column list is given, so the six values must follow the table's column order:
                ' key, name, display order, subject, current user, time.
                .CommandText = "Insert into " + Database.tLessons + " Values (?,?,?,?,?,?);"
                .Parameters.AddWithValue("LessonID", propLessonID.ToString)
                .Parameters.AddWithValue("LessonName", propLessonName)
                .Parameters.AddWithValue("DisplayOrder", propDisplayOrder.ToString)
                .Parameters.AddWithValue("SubjectID", propSubjectID.ToString)
                .Parameters.AddWithValue("UserID", Database.CurrentUserID.ToString)
                .Parameters.AddWithValue("UpdatedAt", Now)
                ' Success is exactly one inserted row; the parameters are cleared on both paths so
                ' the shared command starts empty next time.
                If .ExecuteNonQuery = 1 Then
                    .Parameters.Clear()
                    Return True
                Else
                    .Parameters.Clear()
                    Return False
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Reloads every lesson into the table named tLessons; clearing first keeps Fill from adding
    ''' the rows again to those loaded earlier.
    ''' </summary>
    Public Function selectLessons() As Boolean
        With Database.InsertCommand
            .CommandText = "Select * from " + Database.tLessons + ";"
            .CommandType = CommandType.Text
            .Connection = Database.Connection
            ' The adapter reuses InsertCommand as its select command, so the text just set is what
            ' Fill runs.
            Database.DataAdapter.SelectCommand = Database.InsertCommand
            If Database.DataSet.Tables.Contains(Database.tLessons) Then
                Database.DataSet.Tables(Database.tLessons).Clear()
            End If
            Database.DataAdapter.Fill(Database.DataSet, Database.tLessons)
        End With
    End Function
    ''' <summary>
    ''' Loads only the lessons of propSubjectID, sorted by display order, into a separate DataSet
    ''' table, leaving the full list from selectLessons as it is.
    ''' </summary>
    Public Function selectLessonsOfTheSubject() As Boolean
        With Database.InsertCommand
            .CommandText = "Select * from " + Database.tLessons + " where " + Database.tLessons + "." + Database.fSubjectID + "=" + propSubjectID.ToString + " order by " + Database.fDisplayOrder + ";"
            .CommandType = CommandType.Text
            .Connection = Database.Connection
            Database.DataAdapter.SelectCommand = Database.InsertCommand
            If Database.DataSet.Tables.Contains(Database.tLessons_Subjects) Then
                Database.DataSet.Tables(Database.tLessons_Subjects).Clear()
            End If
            Database.DataAdapter.Fill(Database.DataSet, Database.tLessons_Subjects)
            .Parameters.Clear()
        End With
    End Function
    ''' <summary>
    ''' Counts every question linked to propLessonID; the scalar result is converted to Integer on
    ''' return.
    ''' </summary>
    Public Function CountQuestionsForLessonID() As Integer
        With Database.InsertCommand
            .CommandText = "Select Count(*) from " + Database.tQuestions + " where " + Database.fLessonID + "=" + propLessonID.ToString + ";"
            .CommandType = CommandType.Text
            .Connection = Database.Connection
            Database.DataAdapter.SelectCommand = Database.InsertCommand
            Return .ExecuteScalar
        End With
    End Function
    ''' <summary>
    ''' A question whose verifier field is NULL or empty is counted by none of the three
    ''' verification counts, so their sum can be below CountQuestionsForLessonID.
    ''' </summary>
    Public Function CountVerifiedQuestionsForLessonID() As Integer
        With Database.InsertCommand
            ' Verified means the verifier field has a non-empty value other than the not verified
            ' (-9) and partially verified (-8) markers.
            .CommandText = "Select Count(*) from " + Database.tQuestions + " where " + Database.fLessonID + "=" + propLessonID.ToString + " and len(" + Database.fVerifiedByUserID + ")>0 and " + Database.fVerifiedByUserID + " not in (-9,-8);"
            .CommandType = CommandType.Text
            .Connection = Database.Connection
            Database.DataAdapter.SelectCommand = Database.InsertCommand
            Return .ExecuteScalar
        End With
    End Function
    ''' <summary>
    ''' Counts only the questions carrying the -9 marker for this lesson.
    ''' </summary>
    Public Function CountNotVerifiedQuestionsForLessonID() As Integer
        With Database.InsertCommand
            .CommandText = "Select Count(*) from " + Database.tQuestions + " where " + Database.fLessonID + "=" + propLessonID.ToString + " and " + Database.fVerifiedByUserID + "=-9;"
            .CommandType = CommandType.Text
            .Connection = Database.Connection
            Database.DataAdapter.SelectCommand = Database.InsertCommand
            Return .ExecuteScalar
        End With
    End Function
    ''' <summary>
    ''' Counts only the questions carrying the -8 marker for this lesson.
    ''' </summary>
    Public Function CountPartiallyVerifiedQuestionsForLessonID() As Integer
        With Database.InsertCommand
            .CommandText = "Select Count(*) from " + Database.tQuestions + " where " + Database.fLessonID + "=" + propLessonID.ToString + " and " + Database.fVerifiedByUserID + "=-8;"
            .CommandType = CommandType.Text
            .Connection = Database.Connection
            Database.DataAdapter.SelectCommand = Database.InsertCommand
            Return .ExecuteScalar
        End With
    End Function
    ''' <summary>
    ''' Loads the lessons of every subject in propSubjectIDList into the tbQuestionBank table,
    ''' clearing it first so earlier results are not kept.
    ''' </summary>
    Public Function selectLessonsOfSubjectsOfCoursesOfTheUniversity() As Boolean
        With Database.InsertCommand
            .CommandText = "Select * from " + Database.tLessons + " where " + Database.tLessons + "." + Database.fSubjectID + " in " + propSubjectIDList + GC.E
            .CommandType = CommandType.Text
            .Connection = Database.Connection
            Database.DataAdapter.SelectCommand = Database.InsertCommand
            If Database.DataSet.Tables.Contains(Database.tbQuestionBank) Then
                Database.DataSet.Tables(Database.tbQuestionBank).Clear()
            End If
            Database.DataAdapter.Fill(Database.DataSet, Database.tbQuestionBank)
            .Parameters.Clear()
        End With
    End Function
    ''' <summary>
    ''' Each branch of the union counts references to the lesson in one table, and the outer Max
    ''' keeps the largest. For example, counts 0, 2, 0, 0, 0 give 2, so nothing is deleted and False
    ''' is returned. The question-paper branch yields no row at all when there are no papers, which
    ''' leaves the maximum unchanged.
    ''' </summary>
    Public Function DeleteLesson() As Boolean
        With Database.SelectCommand
            ' The lesson may be referenced by questions, set maps, set questions, question papers
            ' or annotated questions; the delete runs only when the largest count is below 1.
            .CommandText = "Select Max(LessonCount) from (Select Count(*) as LessonCount from " + Database.tQuestions + " where " + Database.tQuestions + "." + Database.fLessonID + "=" + propLessonID.ToString + _
                " union Select Count(*) from " + Database.tSetsHeaderMap + " where " + Database.tSetsHeaderMap + "." + Database.fLessonID + "=" + propLessonID.ToString + _
                " union Select Count(*) from " + Database.tSet_Questions + " where " + Database.tSet_Questions + "." + Database.fLessonID + "=" + propLessonID.ToString + _
                " union Select Count(*) from " + Database.tQuestionPapers + " group by " + Database.fLessonID + " having " + Database.fLessonID + "=" + propLessonID.ToString + _
                " union Select Count(*) from " + Database.tAnnotatedQuestions + " where " + Database.tAnnotatedQuestions + "." + Database.fLessonID + "=" + propLessonID.ToString + ") as LessonCounts;"


            .CommandType = CommandType.Text
            .Connection = Database.Connection
            ' When every count is 0, the maximum is 0 and the delete runs.
            If .ExecuteScalar >= 1 Then
                .Parameters.Clear()
                Return False
            Else
                .Parameters.Clear()
                .CommandText = "delete from " + Database.tLessons + " where " + Database.fLessonID + "=" + propLessonID.ToString + ";"
                ' True only when exactly one row matched propLessonID; an unknown key deletes
                ' nothing and returns False.
                If .ExecuteNonQuery = 1 Then
                    .Parameters.Clear()
                    Return True
                Else
                    .Parameters.Clear()
                    Return False
                End If
            End If
        End With
    End Function
    ''' <summary>
    ''' Rejects a rename that would clash with another lesson in the same subject, then updates
    ''' name, order, subject, updater and time.
    ''' </summary>
    Public Function UpdateLesson() As Boolean
        With Database.DeleteCommand
            .CommandText = "Select Count(*) from " + Database.tLessons + " where " + Database.fLessonName + "=? and " + Database.fSubjectID + "=" + propSubjectID.ToString + ";"
            .CommandType = CommandType.Text
            .Connection = Database.Connection
            .Parameters.Clear()
            .Parameters.AddWithValue("LessonName", propLessonName)
            ' No lesson in the subject has this name, so the empty branch falls straight through
            ' to the update.
            If .ExecuteScalar < 1 Then
            Else
                ' A match exists, and it is accepted only when it is this lesson itself. For
                ' example, renaming lesson 4 to a name held by lesson 5 gives counts 1 and 0, so
                ' False is returned. The name parameter bound for the first check is still in
                ' place and is reused here.
                .CommandText = "Select Count(*) from " + Database.tLessons + " where " + Database.fLessonName + "=? and " + Database.fLessonID + "='" + propLessonID.ToString + "' and " + Database.fSubjectID + "=" + propSubjectID.ToString + ";"
                If .ExecuteScalar >= 1 Then
                Else
                    .Parameters.Clear()
                    Return False
                End If
            End If
            ' Both name checks used propSubjectID, the subject the lesson is being moved to, so a
            ' move is checked against the names in its new subject.
            .CommandText = "Update " + Database.tLessons + " set " + Database.fLessonName + "=?," + Database.fDisplayOrder + "=" + propDisplayOrder.ToString + _
                "," + Database.fSubjectID + "=" + propSubjectID.ToString + "," + Database.fUpdatedByUserID + "=" + Database.CurrentUserID.ToString + "," + Database.fUpdatedAt + "=?" + _
                " where " + Database.fLessonID + "=" + propLessonID.ToString + ";"
            ' The check's parameter is replaced so the first "?" in the update binds the new
            ' name and the second the time of the update.
            .Parameters.Clear()
            .Parameters.AddWithValue("LessonName", propLessonName)
            .Parameters.AddWithValue("UpdatedAt", Now)
            ' True only when exactly one row has propLessonID; an unknown key updates nothing and
            ' returns False.
            If .ExecuteNonQuery = 1 Then
                .Parameters.Clear()
                Return True
            Else
                .Parameters.Clear()
                Return False
            End If
        End With

    End Function


End Class
