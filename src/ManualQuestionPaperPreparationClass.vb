''' <summary>
''' Loads candidate questions for a question paper by calling five stored procedures, one per
''' question kind, each filtered by the same lesson and difficulty-level lists held in this object.
''' Callers set propLessonIDList and propDifficultyLevelIDList first, then call any of the select
''' methods in any order. Each method reconfigures the shared App.Database.InsertCommand and
''' DataAdapter, so after a call they keep the last procedure's settings. Results land in the shared
''' App.Database.DataSet under one table name per method, where other code reads them;
''' multiple-choice rows go to "select_questions".
''' </summary>
Public Class ManualQuestionPaperPreparationClass
    Private _propLessonIDList As String
    Private _propDifficultyLevelIDList As String

    Public Property propLessonIDList() As String
        Get
            Return _propLessonIDList
        End Get
        Set(ByVal value As String)
            _propLessonIDList = value
        End Set
    End Property

    Public Property propDifficultyLevelIDList() As String
        Get
            Return _propDifficultyLevelIDList
        End Get
        Set(ByVal value As String)
            _propDifficultyLevelIDList = value
        End Set
    End Property

    ''' <summary>
    ''' Fills the "select_questions" table with multiple-choice questions matching both lists; the
    ''' rows are read from the DataSet, not from a return value.
    ''' </summary>
    Public Function selectMultipleChoiceQuestionsToTheCriteria() As Boolean
        App.Database.InsertCommand.CommandText = "select_multiple_choice_questions_to_the_criteria"
        App.Database.InsertCommand.CommandType = CommandType.StoredProcedure
        App.Database.InsertCommand.Connection = App.Database.Connection
        ' The adapter reuses the shared insert command object as its select command, so the
        ' CommandText set just above is what Fill runs.
        App.Database.DataAdapter.SelectCommand = App.Database.InsertCommand

        ' Both parameters are declared as NVarChar with size 4000, which bounds how long each list
        ' string can be.
        Dim paramLessonIDList As New SqlClient.SqlParameter("@LessonIDList", SqlDbType.NVarChar, 4000)
        Dim paramDifficultyLevelIDList As New SqlClient.SqlParameter("@DifficultyLevelIDList", SqlDbType.NVarChar, 4000)

        ' If a property was never set, Value is Nothing, and SqlClient then omits the parameter
        ' instead of sending SQL NULL.
        paramLessonIDList.Value = _propLessonIDList
        paramDifficultyLevelIDList.Value = _propDifficultyLevelIDList

        ' Clearing first drops parameters that earlier users of the shared command may have left,
        ' so the procedure gets exactly these two.
        App.Database.InsertCommand.Parameters.Clear()
        App.Database.InsertCommand.Parameters.Add(paramLessonIDList)
        App.Database.InsertCommand.Parameters.Add(paramDifficultyLevelIDList)

        ' Fill adds rows into an existing table of the same name; clearing its rows first keeps
        ' only this call's results, for example 12 rows on each of two calls rather than 24.
        If App.Database.DataSet.Tables.Contains("select_questions") Then
            App.Database.DataSet.Tables("select_questions").Clear()
        End If

        ' If the connection is closed, Fill opens it for the query and closes it again afterwards.
        App.Database.DataAdapter.Fill(App.Database.DataSet, "select_questions")

        ' Leaves the shared command with no parameters, so they do not carry over into the next
        ' command built on it.
        App.Database.InsertCommand.Parameters.Clear()
    End Function

    ''' <summary>
    ''' Same steps as the multiple-choice method, but reads true/false questions into
    ''' "select_true_false_questions".
    ''' </summary>
    Public Function selectTrueFalseQuestionsToTheCriteria() As Boolean
        App.Database.InsertCommand.CommandText = "select_true_false_questions_to_the_criteria"
        App.Database.InsertCommand.CommandType = CommandType.StoredProcedure
        App.Database.InsertCommand.Connection = App.Database.Connection
        App.Database.DataAdapter.SelectCommand = App.Database.InsertCommand

        Dim paramLessonIDList As New SqlClient.SqlParameter("@LessonIDList", SqlDbType.NVarChar, 4000)
        Dim paramDifficultyLevelIDList As New SqlClient.SqlParameter("@DifficultyLevelIDList", SqlDbType.NVarChar, 4000)

        paramLessonIDList.Value = _propLessonIDList
        paramDifficultyLevelIDList.Value = _propDifficultyLevelIDList

        App.Database.InsertCommand.Parameters.Clear()
        App.Database.InsertCommand.Parameters.Add(paramLessonIDList)
        App.Database.InsertCommand.Parameters.Add(paramDifficultyLevelIDList)

        If App.Database.DataSet.Tables.Contains("select_true_false_questions") Then
            ' Clear removes rows but keeps the table's columns, so a repeat Fill writes into the
            ' schema left by the first call.
            App.Database.DataSet.Tables("select_true_false_questions").Clear()
        End If

        App.Database.DataAdapter.Fill(App.Database.DataSet, "select_true_false_questions")

        App.Database.InsertCommand.Parameters.Clear()
    End Function

    ''' <summary>
    ''' Same steps, filling "select_matching_column_questions" from the matching-column procedure.
    ''' </summary>
    Public Function selectMatchingColumnQuestionsToTheCriteria() As Boolean
        App.Database.InsertCommand.CommandText = "select_matching_column_questions_to_the_criteria"
        App.Database.InsertCommand.CommandType = CommandType.StoredProcedure
        App.Database.InsertCommand.Connection = App.Database.Connection
        App.Database.DataAdapter.SelectCommand = App.Database.InsertCommand

        Dim paramLessonIDList As New SqlClient.SqlParameter("@LessonIDList", SqlDbType.NVarChar, 4000)
        Dim paramDifficultyLevelIDList As New SqlClient.SqlParameter("@DifficultyLevelIDList", SqlDbType.NVarChar, 4000)

        paramLessonIDList.Value = _propLessonIDList
        paramDifficultyLevelIDList.Value = _propDifficultyLevelIDList

        App.Database.InsertCommand.Parameters.Clear()
        App.Database.InsertCommand.Parameters.Add(paramLessonIDList)
        App.Database.InsertCommand.Parameters.Add(paramDifficultyLevelIDList)

        If App.Database.DataSet.Tables.Contains("select_matching_column_questions") Then
            App.Database.DataSet.Tables("select_matching_column_questions").Clear()
        End If

        App.Database.DataAdapter.Fill(App.Database.DataSet, "select_matching_column_questions")

        App.Database.InsertCommand.Parameters.Clear()
    End Function

    ''' <summary>
    ''' Same steps, filling "select_fill_in_the_blanks_questions" from the fill-in-the-blanks
    ''' procedure.
    ''' </summary>
    Public Function selectFillInTheBlanksQuestionsToTheCriteria() As Boolean
        App.Database.InsertCommand.CommandText = "select_fill_in_the_blanks_questions_to_the_criteria"
        App.Database.InsertCommand.CommandType = CommandType.StoredProcedure
        App.Database.InsertCommand.Connection = App.Database.Connection
        App.Database.DataAdapter.SelectCommand = App.Database.InsertCommand

        Dim paramLessonIDList As New SqlClient.SqlParameter("@LessonIDList", SqlDbType.NVarChar, 4000)
        Dim paramDifficultyLevelIDList As New SqlClient.SqlParameter("@DifficultyLevelIDList", SqlDbType.NVarChar, 4000)

        paramLessonIDList.Value = _propLessonIDList
        paramDifficultyLevelIDList.Value = _propDifficultyLevelIDList

        App.Database.InsertCommand.Parameters.Clear()
        App.Database.InsertCommand.Parameters.Add(paramLessonIDList)
        App.Database.InsertCommand.Parameters.Add(paramDifficultyLevelIDList)

        If App.Database.DataSet.Tables.Contains("select_fill_in_the_blanks_questions") Then
            App.Database.DataSet.Tables("select_fill_in_the_blanks_questions").Clear()
        End If

        App.Database.DataAdapter.Fill(App.Database.DataSet, "select_fill_in_the_blanks_questions")

        App.Database.InsertCommand.Parameters.Clear()
    End Function

    ''' <summary>
    ''' Same steps, filling "select_descriptive_type_questions"; like the other four, it overwrites
    ''' only its own table in the shared DataSet.
    ''' </summary>
    Public Function selectDescriptiveTypeQuestionsToTheCriteria() As Boolean
        App.Database.InsertCommand.CommandText = "select_descriptive_type_questions_to_the_criteria"
        App.Database.InsertCommand.CommandType = CommandType.StoredProcedure
        App.Database.InsertCommand.Connection = App.Database.Connection
        App.Database.DataAdapter.SelectCommand = App.Database.InsertCommand

        Dim paramLessonIDList As New SqlClient.SqlParameter("@LessonIDList", SqlDbType.NVarChar, 4000)
        Dim paramDifficultyLevelIDList As New SqlClient.SqlParameter("@DifficultyLevelIDList", SqlDbType.NVarChar, 4000)

        paramLessonIDList.Value = _propLessonIDList
        paramDifficultyLevelIDList.Value = _propDifficultyLevelIDList

        App.Database.InsertCommand.Parameters.Clear()
        App.Database.InsertCommand.Parameters.Add(paramLessonIDList)
        App.Database.InsertCommand.Parameters.Add(paramDifficultyLevelIDList)

        If App.Database.DataSet.Tables.Contains("select_descriptive_type_questions") Then
            App.Database.DataSet.Tables("select_descriptive_type_questions").Clear()
        End If

        App.Database.DataAdapter.Fill(App.Database.DataSet, "select_descriptive_type_questions")

        App.Database.InsertCommand.Parameters.Clear()
    End Function

End Class
