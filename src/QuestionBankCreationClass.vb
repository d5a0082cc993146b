' Carries one question's data and one answer attempt in private fields, set through the prop
' properties, and turns them into SQL Anywhere statements against question tables qualified by
' strDatabaseName. Each Insert method runs a duplicate check on the question text within
' _LessonID, takes the next QUESTIONID as the table maximum plus one and inserts a row; the Update
' methods repeat a duplicate check and rewrite the row with _QuestionID; the Delete methods remove
' it. Free text always travels as positional ? parameters added through AddTextParameter in the
' order of the marks, while integer fields and the current user ID are concatenated into the
' statement text. Lesson and question ID lists are first rebuilt by ToIntegerList. The select
' methods fill tables of Database.DataSet, clearing them first, and the attempt methods keep and
' count per-user rows in QUESTIONATTEMPT.
Imports iAnywhere.Data.SQLAnywhere
Imports App
Imports System.Collections.Generic
Imports System.Globalization
''' <summary>
''' The class holds no connection, command or transaction of its own; every statement goes through
''' the command objects, adapter, data set and connection reached through Database, so one instance
''' can serve many calls by changing its properties between them.
''' </summary>
Public Class QuestionBankCreationClass
    '*************************************************************************************************
    'Variables for the question tables of the question bank database
    '*************************************************************************************************
    Private _QuestionID As Integer
    ''' <summary>
    ''' Written to UNIVERSITYEXAMID by every question insert and update. The lesson-list load of
    ''' verified multiple-choice questions filters on the fixed value 1 in that column instead of
    ''' this field, and the "N/A" show-status label compares the column with Database.CurrentUserID.
    ''' </summary>
    Private _UniversityExamID As Integer
    ''' <summary>
    ''' Question text of a multiple-choice row; it is both the value of the duplicate counts and the
    ''' first ? value of the insert and the update. A field left as Nothing is stored as an empty
    ''' string because AddTextParameter substitutes String.Empty.
    ''' </summary>
    Private _MultipleChoiceQuestion As String
    Private _AnswerA As String
    Private _AnswerB As String
    Private _AnswerC As String
    Private _AnswerD As String
    ''' <summary>
    ''' Shared by the multiple-choice and true/false statements: both inserts bind it to
    ''' CORRECTANSWER and UpdateTrueFalseQuestion passes it as the answer value, so it must hold the
    ''' answer of whichever question type is being saved.
    ''' </summary>
    Private _CorrectAnswer As String
    ''' <summary>
    ''' Bound to REMARK by the multiple-choice, true/false, fill-in and matching inserts and by
    ''' every update path; the descriptive insert has no REMARK in its column list, so it ignores
    ''' this field.
    ''' </summary>
    Private _Remark As String
    ''' <summary>
    ''' Comma-separated lesson IDs such as "3, 7,12". Every lesson-list load passes it through
    ''' ToIntegerList before splicing it into an IN (...) clause, so an entry that is not a whole
    ''' number throws ArgumentException before any SQL runs.
    ''' </summary>
    Private _LessionsIDList As String
    ''' <summary>
    ''' Comma-separated question IDs, read only by
    ''' selectMultipleChoiceQuestionsForSpecifiedQuestionsIDList and cleaned by ToIntegerList in the
    ''' same way as the lesson list.
    ''' </summary>
    Private _QuestionsIDList As String
    ''' <summary>
    ''' Status code written by UpdateVerificationStatusMultipleChoiceQuestion. The show-status
    ''' labels map 1 to fully verified, 2 to partially verified and 0 to not verified, the three
    ''' single-status loads test the same codes, and the multiple-choice duplicate check counts only
    ''' rows with 1.
    ''' </summary>
    Private _VerificationStatus As Integer
    ''' <summary>
    ''' Must not be Nothing when UpdateVerificationStatusMultipleChoiceQuestion runs: that method
    ''' calls ToString on it, which throws NullReferenceException before AddTextParameter could turn
    ''' Nothing into an empty string.
    ''' </summary>
    Private _VerificationStatusDescription As String

    ''' <summary>
    ''' Like every language ID field below, it is concatenated into the statement text as a decimal
    ''' integer rather than bound as a parameter, so a field never set is written as 0.
    ''' </summary>
    Private _QuestionLanguageID As Integer
    Private _AnswerALanguageID As Integer
    Private _AnswerBLanguageID As Integer
    Private _AnswerCLanguageID As Integer
    Private _AnswerDLanguageID As Integer
    Private _RemarkLanguageID As Integer
    ''' <summary>
    ''' Question text of TRUEFALSEQUESTION. That table's statements take the answer from
    ''' _CorrectAnswer and carry no answer-language column, which is why UpdateTrueFalseQuestion
    ''' passes Nothing for that column.
    ''' </summary>
    Private _TrueFalseQuestion As String
    ''' <summary>
    ''' With _BlankAnswer and _BlankAnswerLanguageID it feeds QUESTION, BLANKANSWER and
    ''' BLANKANSWERLanguageID of FILLINTHEBLANKSQUESTION, both in the insert and through
    ''' UpdateQuestionOfTable.
    ''' </summary>
    Private _FillInTheBlankQuestion As String
    Private _BlankAnswer As String
    Private _BlankAnswerLanguageID As Integer
    ''' <summary>
    ''' With _MatchingAnswer and _MatchingAnswerLanguageID it feeds QUESTION, MATCHINGANSWER and
    ''' MATCHINGANSWERLanguageID of MATCHINGCOLUMNSQUESTION in the insert and the update.
    ''' </summary>
    Private _MatchingColumnQuestion As String
    Private _MatchingAnswer As String
    Private _MatchingAnswerLanguageID As Integer
    ''' <summary>
    ''' With _DescriptiveAnswer and _DescriptiveAnswerLanguageID it feeds the DONOTEXISTINDATABASE
    ''' table through InsertDescriptiveTypeQuestion and UpdateDescriptiveTypeQuestion.
    ''' </summary>
    Private _DescriptiveQuestion As String
    Private _DescriptiveAnswer As String
    Private _DescriptiveAnswerLanguageID As Integer
    ''' <summary>
    ''' Scope of every duplicate check: a question text counts as taken only among rows with this
    ''' LESSONID. It is also the filter of the per-lesson loads and a column rewritten by each
    ''' update, so an update can move a question to another lesson, and the check is then made in
    ''' that target lesson.
    ''' </summary>
    Private _LessonID As Integer
    ''' <summary>
    ''' Concatenated into DifficultyLevel by every insert, every question update and the
    ''' verification update; nothing here checks its range.
    ''' </summary>
    Private _DifficultyLevel As Integer
    '*************************************************************************************************
    'Variables for the QUESTIONATTEMPT table of the question bank database
    '*************************************************************************************************
    Private _QueAttemptID As Integer
    ''' <summary>
    ''' Text stored in QUESTIONATTEMPT.ANSWER. The count methods look for the exact values 'Right',
    ''' 'Wrong' and 'N/A', so any other text, including an empty string, is counted as visited but
    ''' as neither right, wrong nor unanswered.
    ''' </summary>
    Private _AnswerStatus As String
    ''' <summary>
    ''' Each prop property from here to propAnswerStatus reads or writes its field directly, with no
    ''' validation or conversion; null handling and number checks happen only when the statements
    ''' are built and run.
    ''' </summary>
    Public Property propQuestionID() As Integer
        Get
            Return Me._QuestionID
        End Get
        Set(ByVal Value As Integer)
            Me._QuestionID = Value
        End Set
    End Property
    Public Property propUniversityExamID() As Integer
        Get
            Return Me._UniversityExamID
        End Get
        Set(ByVal Value As Integer)
            Me._UniversityExamID = Value
        End Set
    End Property
    Public Property propMultipleChoiceQuestion() As String
        Get
            Return Me._MultipleChoiceQuestion
        End Get
        Set(ByVal Value As String)
            Me._MultipleChoiceQuestion = Value
        End Set
    End Property
    Public Property propAnswerA() As String
        Get
            Return Me._AnswerA
        End Get
        Set(ByVal Value As String)
            Me._AnswerA = Value
        End Set
    End Property
    Public Property propAnswerB() As String
        Get
            Return Me._AnswerB
        End Get
        Set(ByVal Value As String)
            Me._AnswerB = Value
        End Set
    End Property
    Public Property propAnswerC() As String
        Get
            Return Me._AnswerC
        End Get
        Set(ByVal Value As String)
            Me._AnswerC = Value
        End Set
    End Property
    Public Property propAnswerD() As String
        Get
            Return Me._AnswerD
        End Get
        Set(ByVal Value As String)
            Me._AnswerD = Value
        End Set
    End Property
    Public Property propCorrectAnswer() As String
        Get
            Return Me._CorrectAnswer
        End Get
        Set(ByVal Value As String)
            Me._CorrectAnswer = Value
        End Set
    End Property
    Public Property propRemark() As String
        Get
            Return Me._Remark
        End Get
        Set(ByVal Value As String)
            Me._Remark = Value
        End Set
    End Property
    Public Property propLessionsIDList() As String
        Get
            Return Me._LessionsIDList
        End Get
        Set(ByVal Value As String)
            Me._LessionsIDList = Value
        End Set
    End Property
    Public Property propQuestionsIDList() As String
        Get
            Return Me._QuestionsIDList
        End Get
        Set(ByVal Value As String)
            Me._QuestionsIDList = Value
        End Set
    End Property
    Public Property propVerificationStatus() As Integer
        Get
            Return Me._VerificationStatus
        End Get
        Set(ByVal Value As Integer)
            Me._VerificationStatus = Value
        End Set
    End Property
    Public Property propVerificationStatusDescription() As String
        Get
            Return Me._VerificationStatusDescription
        End Get
        Set(ByVal Value As String)
            Me._VerificationStatusDescription = Value
        End Set
    End Property

    Public Property propQuestionLanguageID() As Integer
        Get
            Return Me._QuestionLanguageID
        End Get
        Set(ByVal Value As Integer)
            Me._QuestionLanguageID = Value
        End Set
    End Property
    Public Property propAnswerALanguageID() As Integer
        Get
            Return Me._AnswerALanguageID
        End Get
        Set(ByVal Value As Integer)
            Me._AnswerALanguageID = Value
        End Set
    End Property
    Public Property propAnswerBLanguageID() As Integer
        Get
            Return Me._AnswerBLanguageID
        End Get
        Set(ByVal Value As Integer)
            Me._AnswerBLanguageID = Value
        End Set
    End Property
    Public Property propAnswerCLanguageID() As Integer
        Get
            Return Me._AnswerCLanguageID
        End Get
        Set(ByVal Value As Integer)
            Me._AnswerCLanguageID = Value
        End Set
    End Property
    Public Property propAnswerDLanguageID() As Integer
        Get
            Return Me._AnswerDLanguageID
        End Get
        Set(ByVal Value As Integer)
            Me._AnswerDLanguageID = Value
        End Set
    End Property
    Public Property propRemarkLanguageID() As Integer
        Get
            Return Me._RemarkLanguageID
        End Get
        Set(ByVal Value As Integer)
            Me._RemarkLanguageID = Value
        End Set
    End Property
    Public Property propTrueFalseQuestion() As String
        Get
            Return Me._TrueFalseQuestion
        End Get
        Set(ByVal Value As String)
            Me._TrueFalseQuestion = Value
        End Set
    End Property
    Public Property propFillInTheBlankQuestion() As String
        Get
            Return Me._FillInTheBlankQuestion
        End Get
        Set(ByVal Value As String)
            Me._FillInTheBlankQuestion = Value
        End Set
    End Property
    Public Property propBlankAnswer() As String
        Get
            Return Me._BlankAnswer
        End Get
        Set(ByVal Value As String)
            Me._BlankAnswer = Value
        End Set
    End Property
    Public Property propBlankAnswerLanguageID() As Integer
        Get
            Return Me._BlankAnswerLanguageID
        End Get
        Set(ByVal Value As Integer)
            Me._BlankAnswerLanguageID = Value
        End Set
    End Property
    Public Property propMatchingColumnQuestion() As String
        Get
            Return Me._MatchingColumnQuestion
        End Get
        Set(ByVal Value As String)
            Me._MatchingColumnQuestion = Value
        End Set
    End Property
    Public Property propMatchingAnswer() As String
        Get
            Return Me._MatchingAnswer
        End Get
        Set(ByVal Value As String)
            Me._MatchingAnswer = Value
        End Set
    End Property
    Public Property propMatchingAnswerLanguageID() As Integer
        Get
            Return Me._MatchingAnswerLanguageID
        End Get
        Set(ByVal Value As Integer)
            Me._MatchingAnswerLanguageID = Value
        End Set
    End Property
    Public Property propDescriptiveQuestion() As String
        Get
            Return Me._DescriptiveQuestion
        End Get
        Set(ByVal Value As String)
            Me._DescriptiveQuestion = Value
        End Set
    End Property
    Public Property propDescriptiveAnswer() As String
        Get
            Return Me._DescriptiveAnswer
        End Get
        Set(ByVal Value As String)
            Me._DescriptiveAnswer = Value
        End Set
    End Property
    Public Property propDescriptiveAnswerLanguageID() As Integer
        Get
            Return Me._DescriptiveAnswerLanguageID
        End Get
        Set(ByVal Value As Integer)
            Me._DescriptiveAnswerLanguageID = Value
        End Set
    End Property
    Public Property propLessonID() As Integer
        Get
            Return Me._LessonID
        End Get
        Set(ByVal Value As Integer)
            Me._LessonID = Value
        End Set
    End Property
    Public Property propDifficultyLevel() As Integer
        Get
            Return Me._DifficultyLevel
        End Get
        Set(ByVal Value As Integer)
            Me._DifficultyLevel = Value
        End Set
    End Property
    Public Property propQueAttemptID() As Integer
        Get
            Return Me._QueAttemptID
        End Get
        Set(ByVal Value As Integer)
            Me._QueAttemptID = Value
        End Set
    End Property
    Public Property propAnswerStatus() As String
        Get
            Return Me._AnswerStatus
        End Get
        Set(ByVal Value As String)
            Me._AnswerStatus = Value
        End Set
    End Property
    ''' <summary>
    ''' Adds one unnamed parameter, which the provider matches to the next ? in CommandText by
    ''' position, so calls must follow the order of the ? marks exactly. A Nothing value becomes
    ''' String.Empty, so an unset field is written, and compared in a duplicate count, as empty text
    ''' rather than NULL.
    ''' </summary>
    Private Shared Sub AddTextParameter(ByVal cmd As SACommand, ByVal value As String)
        cmd.Parameters.Add(New SAParameter("", If(value, String.Empty)))
    End Sub
    ''' <summary>
    ''' Rebuilds a comma-separated ID list so that only whole numbers reach an IN (...) clause.
    ''' Example: " 3, +7,,007 " splits into " 3", " +7", "" and "007 "; the empty part is skipped
    ''' and the rest parse to 3, 7 and 7, giving "3,7,7", with duplicates kept. Nothing or an
    ''' all-blank list yields an empty string.
    ''' </summary>
    Private Shared Function ToIntegerList(ByVal idList As String) As String
        Dim ids As New List(Of String)
        For Each part As String In If(idList, String.Empty).Split(","c)
            Dim trimmed As String = part.Trim()
            ' Blank entries, such as the one after a trailing comma in "1,2,", are dropped rather
            ' than rejected.
            If trimmed.Length = 0 Then Continue For
            Dim id As Long
            ' Parsing uses the invariant culture and NumberStyles.Integer, which allows
            ' surrounding spaces and a leading sign but no separators or decimals: "2.5" throws,
            ' and "1,000" has already been split by the comma into "1" and "000", giving "1,0". A
            ' number beyond the Long range also fails and throws.
            If Not Long.TryParse(trimmed, NumberStyles.Integer, CultureInfo.InvariantCulture, id) Then
                Throw New ArgumentException("The identifier list may contain only whole numbers.")
            End If
            ' Writing the parsed Long back with the invariant culture normalises the text, so
            ' "007" becomes "7", "+7" becomes "7" and "-3" stays "-3".
            ids.Add(id.ToString(CultureInfo.InvariantCulture))
        Next
        Return String.Join(",", ids)
    End Function
    ''' <summary>
    ''' Returns False without writing when AllowDuplicate is False and the lesson already holds a
    ''' fully verified question (status 1) with the same text. Otherwise it computes the next
    ''' QUESTIONID and inserts one row, returning True only if exactly one row was affected. Rows
    ''' with status 0 or 2 never block the insert, and with AllowDuplicate True nothing blocks it.
    ''' </summary>
    Public Function InsertMultipleChoiceQuestion(ByVal AllowDuplicate As Boolean) As Boolean
        Dim cmdImportQuestion As SACommand = Database.Command
        ' The lesson ID and the status 1 are part of the text; the single ? is the question text,
        ' bound by the next call.
        cmdImportQuestion.CommandText = "Select Count(*) from " & strDatabaseName & ".MULTIPLECHOICEQUESTION " & _
                                        "where UPPER(" & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTION) = ?" & _
                                        " and  " & strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID = " & _
                                        _LessonID.ToString() & _
                                        " and  " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS = 1"
        AddTextParameter(cmdImportQuestion, _MultipleChoiceQuestion)
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        ' With AllowDuplicate True the count is prepared but never executed, and its parameter is
        ' cleared below before the MAX query is set.
        If (Not (AllowDuplicate)) Then
            If (cmdImportQuestion.ExecuteScalar() >= 1) Then
                cmdImportQuestion.Parameters.Clear()
                Return False
            End If
        End If
        'Get the QuestionID Number to Insert the Functions
        cmdImportQuestion.Parameters.Clear()
        ' The next ID is one above the largest non-negative QUESTIONID in this table: with a
        ' maximum of 41 the new row gets 42. An empty table, or one holding only negative IDs,
        ' makes MAX return NULL, which gives 1.
        cmdImportQuestion.CommandText = "Select MAX(" & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONID) from " & strDatabaseName & ".MULTIPLECHOICEQUESTION where (" & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONID>=0)"
        ' ExecuteScalar is called here to test for DBNull and again in the Else branch to read the
        ' number, so the MAX query runs twice on a non-empty table.
        If (IsDBNull(cmdImportQuestion.ExecuteScalar())) Then
            _QuestionID = 1
        Else
            _QuestionID = CInt(cmdImportQuestion.ExecuteScalar())
            _QuestionID = _QuestionID + 1
        End If
        ' Leaves the command without parameters before the seven text values of the insert are
        ' added.
        cmdImportQuestion.Parameters.Clear()
        ' Seven "?" marks, in this order: question, answer A, B, C, D, correct answer, remark.
        ' They match the Add calls below. Integer fields are concatenated directly into the text.
        ' ENTEREDBY receives Database.CurrentUserID as quoted text. ENTRYDATE comes from the database
        ' server, while ENTRYTIME is the client clock formatted by the current culture, for
        ' example "2:05:09 PM" or "14:05:09".
        cmdImportQuestion.CommandText = "insert into " & strDatabaseName & ".MULTIPLECHOICEQUESTION (" & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONID, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTION, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONLanguageID, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERA, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERALanguageID, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERB, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERBLanguageID, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERC, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERCLanguageID, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERD, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERDLanguageID, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.CORRECTANSWER, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.REMARK, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.REMARKLanguageID, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.DifficultyLevel, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.UNIVERSITYEXAMID, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ENTEREDBY, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ENTRYDATE, " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.ENTRYTIME) values (" & _
                                        _QuestionID.ToString() & "," & _
                                        "?," & _
                                        _QuestionLanguageID.ToString() & "," & _
                                        "?," & _
                                        _AnswerALanguageID.ToString() & "," & _
                                        "?," & _
                                        _AnswerBLanguageID.ToString() & "," & _
                                        "?," & _
                                        _AnswerCLanguageID.ToString() & "," & _
                                        "?," & _
                                        _AnswerDLanguageID.ToString() & "," & _
                                        "?," & _
                                        "?," & _
                                        _RemarkLanguageID.ToString() & "," & _
                                        _LessonID.ToString() & "," & _
                                        _DifficultyLevel.ToString() & "," & _
                                        _UniversityExamID.ToString() & "," & _
                                        "'" & Database.CurrentUserID.ToString() & "'," & _
                                        "CURRENT DATE," & _
                                        "'" & Now.ToLongTimeString() & "'" & _
                                        ")"
        ' Positional parameters carry no column names, so swapping two of these calls would, for
        ' example, store answer B in ANSWERA without any error from the database.
        AddTextParameter(cmdImportQuestion, _MultipleChoiceQuestion)
        AddTextParameter(cmdImportQuestion, _AnswerA)
        AddTextParameter(cmdImportQuestion, _AnswerB)
        AddTextParameter(cmdImportQuestion, _AnswerC)
        AddTextParameter(cmdImportQuestion, _AnswerD)
        AddTextParameter(cmdImportQuestion, _CorrectAnswer)
        AddTextParameter(cmdImportQuestion, _Remark)
        ' Parameters are cleared on both outcomes, so the command leaves this method with none
        ' attached.
        If (cmdImportQuestion.ExecuteNonQuery() = 1) Then
            cmdImportQuestion.Parameters.Clear()
            Return True
        Else
            cmdImportQuestion.Parameters.Clear()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Unlike the multiple-choice insert, the duplicate check here always runs and counts every row
    ''' of the lesson with the same text, whatever its verification status, so any such row blocks
    ''' the insert. The three ? values are question, correct answer and remark.
    ''' </summary>
    Public Function InsertTrueFalseQuestion() As Boolean
        Dim cmdImportQuestion As SACommand = Database.Command
        cmdImportQuestion.CommandText = "Select Count(*) from " & strDatabaseName & ".TRUEFALSEQUESTION " & _
                                        "where UPPER(" & strDatabaseName & ".TRUEFALSEQUESTION.QUESTION) = ?" & _
                                        " and  " & strDatabaseName & ".TRUEFALSEQUESTION.LESSONID = " & _
                                        _LessonID.ToString()
        AddTextParameter(cmdImportQuestion, _TrueFalseQuestion)
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        ' A count of 1 or more ends the method with False before any ID is computed, so
        ' _QuestionID keeps whatever value it had.
        If (cmdImportQuestion.ExecuteScalar() >= 1) Then
            cmdImportQuestion.Parameters.Clear()
            Return False
        End If
        'Get the QuestionID Number to Insert the Functions
        cmdImportQuestion.Parameters.Clear()
        ' Same next-ID rule as the other inserts, applied to TRUEFALSEQUESTION alone: a maximum of
        ' 9 gives 10 and NULL gives 1. Each table numbers its own questions, so a true/false and a
        ' multiple-choice question can share a QUESTIONID.
        cmdImportQuestion.CommandText = "Select MAX(" & strDatabaseName & ".TrueFalseQuestion.QUESTIONID) from " & strDatabaseName & ".TRUEFALSEQUESTION where (" & strDatabaseName & ".TrueFalseQuestion.QUESTIONID>=0)"
        If (IsDBNull(cmdImportQuestion.ExecuteScalar())) Then
            _QuestionID = 1
        Else
            _QuestionID = CInt(cmdImportQuestion.ExecuteScalar())
            _QuestionID = _QuestionID + 1
        End If
        cmdImportQuestion.Parameters.Clear()
        cmdImportQuestion.CommandText = "insert into " & strDatabaseName & ".TRUEFALSEQUESTION (" & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.QUESTIONID, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.QUESTION, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.QUESTIONLanguageID, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.CORRECTANSWER, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.REMARK, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.REMARKLanguageID, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.LESSONID, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.DifficultyLevel, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.UNIVERSITYEXAMID, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.ENTEREDBY, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.ENTRYDATE, " & _
                                        strDatabaseName & ".TRUEFALSEQUESTION.ENTRYTIME) values (" & _
                                        _QuestionID.ToString() & "," & _
                                        "?," & _
                                        _QuestionLanguageID.ToString() & "," & _
                                        "?," & _
                                        "?," & _
                                        _RemarkLanguageID.ToString() & "," & _
                                        _LessonID.ToString() & "," & _
                                        _DifficultyLevel.ToString() & "," & _
                                        _UniversityExamID.ToString() & "," & _
                                        "'" & Database.CurrentUserID.ToString() & "'," & _
                                        "CURRENT DATE," & _
                                        "'" & Now.ToLongTimeString() & "'" & _
                                        ")"
        ' Order follows the ? marks: question, correct answer, remark; the language IDs between
        ' them are already in the text.
        AddTextParameter(cmdImportQuestion, _TrueFalseQuestion)
        AddTextParameter(cmdImportQuestion, _CorrectAnswer)
        AddTextParameter(cmdImportQuestion, _Remark)
        ' True only when exactly one row was inserted.
        If (cmdImportQuestion.ExecuteNonQuery() = 1) Then
            cmdImportQuestion.Parameters.Clear()
            Return True
        Else
            cmdImportQuestion.Parameters.Clear()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same sequence as the true/false insert against FILLINTHEBLANKSQUESTION, with BLANKANSWER and
    ''' BLANKANSWERLanguageID in place of CORRECTANSWER; the duplicate check has no status filter
    ''' and no AllowDuplicate switch, so any same-text row in the lesson blocks it.
    ''' </summary>
    Public Function InsertFillInTheBlanksQuestion() As Boolean
        Dim cmdImportQuestion As SACommand = Database.Command
        cmdImportQuestion.CommandText = "Select Count(*) from " & strDatabaseName & ".FILLINTHEBLANKSQUESTION " & _
                                        "where UPPER(" & strDatabaseName & ".FILLINTHEBLANKSQUESTION.QUESTION) = ?" & _
                                        " and  " & strDatabaseName & ".FILLINTHEBLANKSQUESTION.LESSONID = " & _
                                        _LessonID.ToString()
        AddTextParameter(cmdImportQuestion, _FillInTheBlankQuestion)
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        ' Duplicate found: return before an ID is taken, leaving _QuestionID unchanged.
        If (cmdImportQuestion.ExecuteScalar() >= 1) Then
            cmdImportQuestion.Parameters.Clear()
            Return False
        End If
        'Get the QuestionID Number to Insert the Functions
        cmdImportQuestion.Parameters.Clear()
        ' A maximum of 14 gives the new fill-in question 15; an empty table gives 1.
        cmdImportQuestion.CommandText = "Select MAX(" & strDatabaseName & ".FILLINTHEBLANKSQUESTION.QUESTIONID) from " & strDatabaseName & ".FILLINTHEBLANKSQUESTION where (" & strDatabaseName & ".FILLINTHEBLANKSQUESTION.QUESTIONID>=0)"
        If (IsDBNull(cmdImportQuestion.ExecuteScalar())) Then
            _QuestionID = 1
        Else
            _QuestionID = CInt(cmdImportQuestion.ExecuteScalar())
            _QuestionID = _QuestionID + 1
        End If
        cmdImportQuestion.Parameters.Clear()
        cmdImportQuestion.CommandText = "insert into " & strDatabaseName & ".FILLINTHEBLANKSQUESTION (" & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.QUESTIONID, " & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.QUESTION, " & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.QUESTIONLanguageID, " & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.BLANKANSWER, " & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.BLANKANSWERLanguageID, " & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.REMARK, " & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.REMARKLanguageID, " & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.LESSONID, " & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.DifficultyLevel, " & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.UNIVERSITYEXAMID, " & _
                                        strDatabaseName & ".FILLINTHEBLANKSQUESTION.ENTEREDBY, " & _
                                        strDatabaseName & ".FillInTheBlanksQuestion.ENTRYDATE, " & _
                                        strDatabaseName & ".FillInTheBlanksQuestion.ENTRYTIME) values (" & _
                                        _QuestionID.ToString() & "," & _
                                        "?," & _
                                        _QuestionLanguageID.ToString() & "," & _
                                        "?," & _
                                        _BlankAnswerLanguageID.ToString() & "," & _
                                        "?," & _
                                        _RemarkLanguageID.ToString() & "," & _
                                        _LessonID.ToString() & "," & _
                                        _DifficultyLevel.ToString() & "," & _
                                        _UniversityExamID.ToString() & "," & _
                                        "'" & Database.CurrentUserID.ToString() & "'," & _
                                        "CURRENT DATE," & _
                                        "'" & Now.ToLongTimeString() & "'" & _
                                        ")"
        ' Three ? values in order: question, blank answer, remark; BLANKANSWERLanguageID is
        ' concatenated between the second and third marks.
        AddTextParameter(cmdImportQuestion, _FillInTheBlankQuestion)
        AddTextParameter(cmdImportQuestion, _BlankAnswer)
        AddTextParameter(cmdImportQuestion, _Remark)
        ' True only when exactly one row was inserted; parameters are cleared in either case.
        If (cmdImportQuestion.ExecuteNonQuery() = 1) Then
            cmdImportQuestion.Parameters.Clear()
            Return True
        Else
            cmdImportQuestion.Parameters.Clear()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same sequence for MATCHINGCOLUMNSQUESTION, storing MATCHINGANSWER and
    ''' MATCHINGANSWERLanguageID as the answer pair; any same-text question in the lesson makes it
    ''' return False.
    ''' </summary>
    Public Function InsertMatchingColumnsQuestion() As Boolean
        Dim cmdImportQuestion As SACommand = Database.Command
        cmdImportQuestion.CommandText = "Select Count(*) from " & strDatabaseName & ".MATCHINGCOLUMNSQUESTION " & _
                                        "where UPPER(" & strDatabaseName & ".MATCHINGCOLUMNSQUESTION.QUESTION) = ?" & _
                                        " and  " & strDatabaseName & ".MATCHINGCOLUMNSQUESTION.LESSONID = " & _
                                        _LessonID.ToString()
        AddTextParameter(cmdImportQuestion, _MatchingColumnQuestion)
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        ' Duplicate found: return before an ID is taken, leaving _QuestionID unchanged.
        If (cmdImportQuestion.ExecuteScalar() >= 1) Then
            cmdImportQuestion.Parameters.Clear()
            Return False
        End If
        'Get the QuestionID Number to Insert the Functions
        cmdImportQuestion.Parameters.Clear()
        ' Next ID is the table's largest non-negative QUESTIONID plus one, or 1 when there is
        ' none.
        cmdImportQuestion.CommandText = "Select MAX(" & strDatabaseName & ".MATCHINGCOLUMNSQUESTION.QUESTIONID) from " & strDatabaseName & ".MATCHINGCOLUMNSQUESTION where (" & strDatabaseName & ".MATCHINGCOLUMNSQUESTION.QUESTIONID>=0)"
        If (IsDBNull(cmdImportQuestion.ExecuteScalar())) Then
            _QuestionID = 1
        Else
            _QuestionID = CInt(cmdImportQuestion.ExecuteScalar())
            _QuestionID = _QuestionID + 1
        End If
        cmdImportQuestion.Parameters.Clear()
        cmdImportQuestion.CommandText = "insert into " & strDatabaseName & ".MATCHINGCOLUMNSQUESTION (" & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.QUESTIONID, " & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.QUESTION, " & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.QUESTIONLanguageID, " & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.MATCHINGANSWER, " & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.MATCHINGANSWERLanguageID, " & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.REMARK, " & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.REMARKLanguageID, " & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.LESSONID, " & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.DifficultyLevel, " & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.UNIVERSITYEXAMID, " & _
                                        strDatabaseName & ".MATCHINGCOLUMNSQUESTION.ENTEREDBY, " & _
                                        strDatabaseName & ".MatchingColumnsQuestion.ENTRYDATE, " & _
                                        strDatabaseName & ".MatchingColumnsQuestion.ENTRYTIME) values (" & _
                                        _QuestionID.ToString() & "," & _
                                        "?," & _
                                        _QuestionLanguageID.ToString() & "," & _
                                        "?," & _
                                        _MatchingAnswerLanguageID.ToString() & "," & _
                                        "?," & _
                                        _RemarkLanguageID.ToString() & "," & _
                                        _LessonID.ToString() & "," & _
                                        _DifficultyLevel.ToString() & "," & _
                                        _UniversityExamID.ToString() & "," & _
                                        "'" & Database.CurrentUserID.ToString() & "'," & _
                                        "CURRENT DATE," & _
                                        "'" & Now.ToLongTimeString() & "'" & _
                                        ")"
        ' Three ? values in order: question, matching answer, remark.
        AddTextParameter(cmdImportQuestion, _MatchingColumnQuestion)
        AddTextParameter(cmdImportQuestion, _MatchingAnswer)
        AddTextParameter(cmdImportQuestion, _Remark)
        ' True only when exactly one row was inserted.
        If (cmdImportQuestion.ExecuteNonQuery() = 1) Then
            cmdImportQuestion.Parameters.Clear()
            Return True
        Else
            cmdImportQuestion.Parameters.Clear()
            Return False
        End If
    End Function
    ''' <summary>
    ''' Follows the same steps as the true/false insert, into the table the descriptive select and
    ''' delete read. Parameters in order: question, answer.
    ''' </summary>
    Public Function InsertDescriptiveTypeQuestion() As Boolean
        ' t holds the qualified table name so every statement below names DONOTEXISTINDATABASE in
        ' one place.
        Dim cmdImportQuestion As SACommand = Database.Command
        Dim t As String = strDatabaseName & ".DONOTEXISTINDATABASE"
        ' The command's parameters are cleared before the first use, so the count starts with
        ' exactly one ? value, the descriptive question.
        cmdImportQuestion.Parameters.Clear()
        cmdImportQuestion.CommandText = "Select Count(*) from " & t & " where UPPER(" & t & ".QUESTION) = ? and " & t & ".LESSONID = " & _LessonID.ToString()
        AddTextParameter(cmdImportQuestion, _DescriptiveQuestion)
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        ' Any same-text row in the lesson returns False before an ID is computed.
        If (cmdImportQuestion.ExecuteScalar() >= 1) Then
            cmdImportQuestion.Parameters.Clear()
            Return False
        End If
        cmdImportQuestion.Parameters.Clear()
        ' There is no QUESTIONID >= 0 condition in this query, so the whole table's maximum is
        ' used: with rows 1 to 8 it is 8 and the new ID is 9.
        cmdImportQuestion.CommandText = "Select MAX(" & t & ".QUESTIONID) from " & t
        ' The result is read once and kept, so the DBNull test and the value come from the same
        ' execution.
        Dim maxID As Object = cmdImportQuestion.ExecuteScalar()
        ' VB's If operator evaluates only the chosen branch, so CInt is never applied to a DBNull
        ' result.
        _QuestionID = If(IsDBNull(maxID), 1, CInt(maxID) + 1)
        ' Columns are named without the table prefix here. The two ? marks are question and
        ' descriptive answer; there is no REMARK in the list, so _Remark is not stored by this
        ' insert.
        cmdImportQuestion.CommandText = "insert into " & t & " (QUESTIONID, QUESTION, QUESTIONLanguageID, DESCRIPTIVEANSWER, DESCRIPTIVEANSWERLanguageID, " & _
                                        "LESSONID, DifficultyLevel, UNIVERSITYEXAMID, ENTEREDBY, ENTRYDATE, ENTRYTIME) values (" & _
                                        _QuestionID.ToString() & ",?," & _QuestionLanguageID.ToString() & ",?," & _DescriptiveAnswerLanguageID.ToString() & "," & _
                                        _LessonID.ToString() & "," & _DifficultyLevel.ToString() & "," & _UniversityExamID.ToString() & "," & _
                                        "'" & Database.CurrentUserID.ToString() & "',CURRENT DATE,'" & Now.ToLongTimeString() & "')"
        AddTextParameter(cmdImportQuestion, _DescriptiveQuestion)
        AddTextParameter(cmdImportQuestion, _DescriptiveAnswer)
        ' True only when exactly one row was inserted; the parameters are cleared afterwards
        ' whatever the outcome.
        Dim inserted As Boolean = (cmdImportQuestion.ExecuteNonQuery() = 1)
        cmdImportQuestion.Parameters.Clear()
        Return inserted
    End Function

    ''' <summary>
    ''' Loads every multiple-choice row of _LessonID, in any verification status, into the
    ''' Database.DataSet table named MULTIPLECHOICEQUESTION; callers read the rows from that table.
    ''' </summary>
    Public Function selectMultipleChoiceQuestionsOfTheLession() As Boolean
        ' Database.InsertCommand serves as the select command here, as in all the load and count
        ' methods of this class, so any text it held before is replaced.
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MULTIPLECHOICEQUESTION" & _
                                        " where (" & strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID = " & _LessonID.ToString() & ")"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        ' Assigning SelectCommand makes the data adapter run this query on the Fill below.
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        ' Fill adds rows to an existing DataTable, so clearing it first makes each load replace
        ' the previous result instead of appending to it.
        If (Database.DataSet.Tables.Contains("MULTIPLECHOICEQUESTION")) Then
            Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Clear()
        End If
        ' Fill creates the DataSet table on the first load, which is why the Contains test above
        ' is false only then.
        Dim nRows As Integer = Database.DataAdapter.Fill(Database.DataSet, "MULTIPLECHOICEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Loads the one row with _QuestionID into a DataSet table named
    ''' DB_CREATOR.MULTIPLECHOICEQUESTION, separate from the MULTIPLECHOICEQUESTION table the other
    ''' loads use, so this result survives those calls and must be read under that name.
    ''' </summary>
    Public Function selectMultipleChoiceQuestionForTheSpecifiedQuestionID() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MULTIPLECHOICEQUESTION" & _
                                        " where (" & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONID = " & _QuestionID.ToString() & ")"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        ' Clearing this separately named table keeps only the newest single-row result in it.
        If (Database.DataSet.Tables.Contains("DB_CREATOR.MULTIPLECHOICEQUESTION")) Then
            Database.DataSet.Tables("DB_CREATOR.MULTIPLECHOICEQUESTION").Clear()
        End If
        Dim nRows As Integer = Database.DataAdapter.Fill(Database.DataSet, "DB_CREATOR.MULTIPLECHOICEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Loads multiple-choice questions of the listed lessons that have a status above 0 and
    ''' UNIVERSITYEXAMID 1, highest status first, so partially verified rows (2) come before fully
    ''' verified ones (1).
    ''' </summary>
    Public Function selectMultipleChoiceQuestionsForSpecifiedLessionsIDList() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        ' ToIntegerList runs while the text is built, so an invalid list throws before the adapter
        ' or the DataSet is touched.
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MULTIPLECHOICEQUESTION" & _
                                        " where (" & strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID in (" & ToIntegerList(_LessionsIDList) & ")" & _
                                        " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS>0 and " & _
                                        strDatabaseName & ".MULTIPLECHOICEQUESTION.universityExamID = 1) order by " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS DESC"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("MULTIPLECHOICEQUESTION")) Then
            Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Clear()
        End If
        Dim nRows As Integer = Database.DataAdapter.Fill(Database.DataSet, "MULTIPLECHOICEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Picks an extra WHERE condition from a display label, then loads the listed lessons'
    ''' multiple-choice rows into MULTIPLECHOICEQUESTION, highest status first. "N/A" compares
    ''' UniversityExamID with the current user ID, "All Verified Questions" keeps status above 0,
    ''' and the three "Only" labels keep status 1, 2 or 0; any other label adds no condition, so all
    ''' statuses load.
    ''' </summary>
    Public Function selectMultipleChoiceQuestionsForSpecifiedLessionsIDListAndShowStatusSettings(ByVal ShowStatusSettings As Object) As Boolean
        ' The Object argument is compared with each label by late binding, and the same variable
        ' is then reused to hold the chosen SQL fragment.
        If (ShowStatusSettings = "N/A") Then
            ShowStatusSettings = " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.UniversityExamID =" & Database.CurrentUserID.ToString()
        ElseIf (ShowStatusSettings = "All Verified Questions") Then
            ShowStatusSettings = " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS > 0"
        Else
            If (ShowStatusSettings = "Only Full Verified Questions") Then
                ShowStatusSettings = " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS = 1"
            Else
                If (ShowStatusSettings = "Only Partially Verified Questions") Then
                    ShowStatusSettings = " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS = 2"
                Else
                    If (ShowStatusSettings = "Only Not Verified Questions") Then
                        ShowStatusSettings = " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS = 0"
                    Else
                        ' A single space keeps the concatenation well formed, so the WHERE clause
                        ' ends right after the IN list.
                        ShowStatusSettings = " "
                    End If
                End If
            End If
        End If
        ' Example with lessons "3,7" and "Only Full Verified Questions": where (...LESSONID in
        ' (3,7) and ...VERIFICATIONSTATUS = 1) order by ...VERIFICATIONSTATUS DESC.
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MULTIPLECHOICEQUESTION" & _
                                        " where (" & strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID in (" & ToIntegerList(_LessionsIDList) & ")" & _
                                         ShowStatusSettings.ToString() & ") order by " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS DESC"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("MULTIPLECHOICEQUESTION")) Then
            Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Clear()
        End If
        Dim nRows As Integer = Database.DataAdapter.Fill(Database.DataSet, "MULTIPLECHOICEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Loads the row with _QuestionID into the common MULTIPLECHOICEQUESTION DataSet table,
    ''' replacing any list an earlier load left there;
    ''' selectMultipleChoiceQuestionForTheSpecifiedQuestionID does the same into a separately named
    ''' table.
    ''' </summary>
    Public Function selectMultipleChoiceQuestionsForSpecifiedQuestionID() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MULTIPLECHOICEQUESTION" & _
                                        " where (" & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONID = " & _QuestionID.ToString() & _
                                        " )"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("MULTIPLECHOICEQUESTION")) Then
            Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, "MULTIPLECHOICEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Loads the listed lessons' multiple-choice rows with status 0 only; the two loads after it do
    ''' the same for status 1 and 2, all into MULTIPLECHOICEQUESTION, each call replacing the
    ''' previous result.
    ''' </summary>
    Public Function selectNotVerifiedMultipleChoiceQuestionsForSpecifiedLessionsIDList() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MULTIPLECHOICEQUESTION" & _
                                        " where (" & strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID in (" & ToIntegerList(_LessionsIDList) & ")" & _
                                        " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS=0) order by " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS  DESC"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("MULTIPLECHOICEQUESTION")) Then
            Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Clear()
        End If
        Dim nRows As Integer = Database.DataAdapter.Fill(Database.DataSet, "MULTIPLECHOICEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Status 1 only, the value the "Only Full Verified Questions" label also selects.
    ''' </summary>
    Public Function selectVerifiedMultipleChoiceQuestionsForSpecifiedLessionsIDList() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MULTIPLECHOICEQUESTION" & _
                                        " where (" & strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID in (" & ToIntegerList(_LessionsIDList) & ")" & _
                                        " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS=1) order by " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS  DESC"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("MULTIPLECHOICEQUESTION")) Then
            Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Clear()
        End If
        Dim nRows As Integer = Database.DataAdapter.Fill(Database.DataSet, "MULTIPLECHOICEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Status 2 only, the value the "Only Partially Verified Questions" label also selects.
    ''' </summary>
    Public Function selectPartiallyVerifiedMultipleChoiceQuestionsForSpecifiedLessionsIDList() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MULTIPLECHOICEQUESTION" & _
                                        " where (" & strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID in (" & ToIntegerList(_LessionsIDList) & ")" & _
                                        " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS=2) order by " & strDatabaseName & ".MULTIPLECHOICEQUESTION.VERIFICATIONSTATUS  DESC"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("MULTIPLECHOICEQUESTION")) Then
            Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, "MULTIPLECHOICEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Loads rows whose QUESTIONID appears in _QuestionsIDList, with no lesson or status filter:
    ''' "12, 40" becomes QUESTIONID in (12,40). An ID with no row is simply absent from the result.
    ''' </summary>
    Public Function selectMultipleChoiceQuestionsForSpecifiedQuestionsIDList() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MULTIPLECHOICEQUESTION" & _
                                        " where (" & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONID in (" & ToIntegerList(_QuestionsIDList) & "))"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("MULTIPLECHOICEQUESTION")) Then
            Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Clear()
        End If
        Dim nRows As Integer = Database.DataAdapter.Fill(Database.DataSet, "MULTIPLECHOICEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Loads every row of the multiple-choice table, with no WHERE clause, into
    ''' MULTIPLECHOICEQUESTION, replacing whatever an earlier load left there.
    ''' </summary>
    Public Function selectSimilarMultipleChoiceQuestions() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MULTIPLECHOICEQUESTION"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("MULTIPLECHOICEQUESTION")) Then
            Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Clear()
        End If
        Dim nRows As Integer = Database.DataAdapter.Fill(Database.DataSet, "MULTIPLECHOICEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Loads _LessonID's true/false rows into a DataSet table named TRUEFALSEQUESTION; the
    ''' true/false, fill-in, matching and descriptive loads each use their own table name, so they
    ''' do not clear one another's results.
    ''' </summary>
    Public Function selectTrueFalseQuestionsOfTheLession() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".TRUEFALSEQUESTION" & _
                                        " where (" & strDatabaseName & ".TRUEFALSEQUESTION.LESSONID = " & _LessonID.ToString() & ")"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("TRUEFALSEQUESTION")) Then
            Database.DataSet.Tables("TRUEFALSEQUESTION").Clear()
        End If
        Dim nRows As Integer = Database.DataAdapter.Fill(Database.DataSet, "TRUEFALSEQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Loads _LessonID's fill-in-the-blank rows into the FILLINTHEBLANKSQUESTION DataSet table,
    ''' replacing the previous load.
    ''' </summary>
    Public Function selectFillInTheBlanksQuestionsOfTheLession() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".FILLINTHEBLANKSQUESTION" & _
                                        " where (" & strDatabaseName & ".FILLINTHEBLANKSQUESTION.LESSONID = " & _LessonID.ToString() & ")"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("FILLINTHEBLANKSQUESTION")) Then
            Database.DataSet.Tables("FILLINTHEBLANKSQUESTION").Clear()
        End If
        Dim nRows As Integer = Database.DataAdapter.Fill(Database.DataSet, "FILLINTHEBLANKSQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Loads _LessonID's matching-column rows into the MATCHINGCOLUMNSQUESTION DataSet table,
    ''' replacing the previous load.
    ''' </summary>
    Public Function selectMatchingColumnsQuestionsOfTheLession() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".MATCHINGCOLUMNSQUESTION" & _
                                        " where (" & strDatabaseName & ".MATCHINGCOLUMNSQUESTION.LESSONID = " & _LessonID.ToString() & ")"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("MATCHINGCOLUMNSQUESTION")) Then
            Database.DataSet.Tables("MATCHINGCOLUMNSQUESTION").Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, "MATCHINGCOLUMNSQUESTION")
        cmdImportQuestion.Parameters.Clear()
    End Function
    ''' <summary>
    ''' Loads _LessonID's rows of DONOTEXISTINDATABASE highest QUESTIONID first, for example 9, 8,
    ''' 7; since the descriptive insert numbers each new row one above the maximum, this lists the
    ''' rows in reverse order of insertion.
    ''' </summary>
    Public Function selectDescriptiveTypeQuestionsOfTheLession() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "SELECT * from " & strDatabaseName & ".DONOTEXISTINDATABASE" & _
                                        " where (" & strDatabaseName & ".DONOTEXISTINDATABASE.LESSONID = " & _LessonID.ToString() & ")" & _
                                        " ORDER BY " & strDatabaseName & ".DONOTEXISTINDATABASE.QUESTIONID DESC"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        If (Database.DataSet.Tables.Contains("DONOTEXISTINDATABASE")) Then
            Database.DataSet.Tables("DONOTEXISTINDATABASE").Clear()
        End If
        Database.DataAdapter.Fill(Database.DataSet, "DONOTEXISTINDATABASE")
        cmdImportQuestion.Parameters.Clear()
    End Function

    ''' <summary>
    ''' True when the multiple-choice table holds at least one row, in any lesson or status. It also
    ''' installs this count as the adapter's select command; each load method sets its own before
    ''' filling.
    ''' </summary>
    Public Function CountMultipleChoiceQuestions() As Boolean
        Dim cmdImportQuestion As SACommand = Database.InsertCommand
        cmdImportQuestion.CommandText = "Select Count(*) from " & strDatabaseName & ".MULTIPLECHOICEQUESTION"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = cmdImportQuestion
        ' The Object returned by ExecuteScalar is compared with 0 by late binding.
        Return (cmdImportQuestion.ExecuteScalar() <> 0)
    End Function

    ''' <summary>
    ''' Deletes the multiple-choice row with _QuestionID and returns True only when exactly one row
    ''' was removed; an ID with no row gives False. Attempt rows in QUESTIONATTEMPT for that ID are
    ''' not touched by this statement.
    ''' </summary>
    Public Function DeleteMultipleChoiceQuestion() As Boolean
        ' All five delete methods build their statement in Database.SelectCommand, so after a
        ' delete that command holds DELETE text.
        Database.SelectCommand.CommandText = "Delete from " & strDatabaseName & ".MULTIPLECHOICEQUESTION where " & _
                                         strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONID = " & _
                                         _QuestionID.ToString() & ""
        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection
        If (Database.SelectCommand.ExecuteNonQuery() = 1) Then
            ' No parameter is added here, yet the clear on both paths leaves the command with none
            ' attached.
            Database.SelectCommand.Parameters.Clear()
            Return True
        End If
        Database.SelectCommand.Parameters.Clear()
        Return False
    End Function
    ''' <summary>
    ''' Same as DeleteMultipleChoiceQuestion for TRUEFALSEQUESTION; the ID is matched only within
    ''' this table, because each table numbers its questions separately.
    ''' </summary>
    Public Function DeleteTrueFalseQuestion() As Boolean
        Database.SelectCommand.CommandText = "Delete from " & strDatabaseName & ".TRUEFALSEQUESTION where " & _
                                         strDatabaseName & ".TRUEFALSEQUESTION.QUESTIONID = " & _
                                         _QuestionID.ToString() & ""
        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection
        If (Database.SelectCommand.ExecuteNonQuery() = 1) Then
            Database.SelectCommand.Parameters.Clear()
            Return True
        End If
        Database.SelectCommand.Parameters.Clear()
        Return False
    End Function
    ''' <summary>
    ''' Same delete for FILLINTHEBLANKSQUESTION: True only for exactly one removed row.
    ''' </summary>
    Public Function DeleteFillInTheBlanksQuestion() As Boolean
        Database.SelectCommand.CommandText = "Delete from " & strDatabaseName & ".FILLINTHEBLANKSQUESTION where " & _
                                         strDatabaseName & ".FILLINTHEBLANKSQUESTION.QUESTIONID = " & _
                                         _QuestionID.ToString() & ""
        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection
        If (Database.SelectCommand.ExecuteNonQuery() = 1) Then
            Database.SelectCommand.Parameters.Clear()
            Return True
        End If
        Database.SelectCommand.Parameters.Clear()
        Return False
    End Function
    ''' <summary>
    ''' Same delete for MATCHINGCOLUMNSQUESTION: True only for exactly one removed row.
    ''' </summary>
    Public Function DeleteMatchingColumnsQuestion() As Boolean
        Database.SelectCommand.CommandText = "Delete from " & strDatabaseName & ".MATCHINGCOLUMNSQUESTION where " & _
                                         strDatabaseName & ".MATCHINGCOLUMNSQUESTION.QUESTIONID = " & _
                                         _QuestionID.ToString() & ""
        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection
        If (Database.SelectCommand.ExecuteNonQuery() = 1) Then
            Database.SelectCommand.Parameters.Clear()
            Return True
        End If
        Database.SelectCommand.Parameters.Clear()
        Return False
    End Function
    ''' <summary>
    ''' Same delete for DONOTEXISTINDATABASE, the table the descriptive insert, load and update also
    ''' use.
    ''' </summary>
    Public Function DeleteDescriptiveTypeQuestion() As Boolean
        Database.SelectCommand.CommandText = "Delete from " & strDatabaseName & ".DONOTEXISTINDATABASE where " & _
                                         strDatabaseName & ".DONOTEXISTINDATABASE.QUESTIONID = " & _
                                         _QuestionID.ToString() & ""
        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection
        If (Database.SelectCommand.ExecuteNonQuery() = 1) Then
            Database.SelectCommand.Parameters.Clear()
            Return True
        End If
        Database.SelectCommand.Parameters.Clear()
        Return False
    End Function

    ''' <summary>
    ''' Rewrites the multiple-choice row with _QuestionID after checking that its new text is not
    ''' used by another question in the target lesson. Unlike the insert, this check counts rows of
    ''' any verification status. Returns True only when exactly one row was updated.
    ''' </summary>
    Public Function UpdateMultipleChoiceQuestion() As Boolean
        Dim cmdModifyQuestion As SACommand = Database.DeleteCommand
        cmdModifyQuestion.CommandText = "Select Count(*) from " & strDatabaseName & ".MULTIPLECHOICEQUESTION " & _
                                        "where UPPER(" & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTION) = ?" & _
                                        " and  " & strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID = " & _
                                        _LessonID.ToString()
        AddTextParameter(cmdModifyQuestion, _MultipleChoiceQuestion)
        cmdModifyQuestion.CommandType = CommandType.Text
        cmdModifyQuestion.Connection = Database.Connection
        ' No row in the lesson has this text, so the empty Then branch falls through to the
        ' update.
        If (cmdModifyQuestion.ExecuteScalar() < 1) Then
        Else
            ' Some row in the lesson has the text; this second count asks whether it is the
            ' question being edited. Question 12 in lesson 3 keeping its text: both counts are 1,
            ' so the update runs. Question 15 given question 12's text: first count 1, second 0,
            ' so False and nothing is written.
            cmdModifyQuestion.CommandText = "Select Count(*) from " & strDatabaseName & ".MULTIPLECHOICEQUESTION " & _
                                            "where UPPER(" & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTION) = ?" & _
                                            " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONID = " & _QuestionID.ToString() & _
                                            " and " & strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID= " & _LessonID.ToString()
            ' The first count's parameter is removed and re-added so the second count has exactly
            ' one ? value.
            cmdModifyQuestion.Parameters.Clear()
            AddTextParameter(cmdModifyQuestion, _MultipleChoiceQuestion)
            If (cmdModifyQuestion.ExecuteScalar() >= 1) Then
            Else
                cmdModifyQuestion.Parameters.Clear()
                Return False
            End If
        End If
        ' Every column is overwritten, not only changed ones, so all answers and language IDs must
        ' hold their intended values before the call. ENTEREDBY, ENTRYDATE and ENTRYTIME are reset
        ' to the current user, server date and client time, while VERIFICATIONSTATUS is not in the
        ' SET list and keeps its value.
        cmdModifyQuestion.CommandText = "update " & strDatabaseName & ".MULTIPLECHOICEQUESTION set " & _
                                        "" & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTION = ?" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONLanguageID = " & _QuestionLanguageID.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERA = ?" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERALanguageID = " & _AnswerALanguageID.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERB = ?" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERBLanguageID = " & _AnswerBLanguageID.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERC = ?" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERCLanguageID = " & _AnswerCLanguageID.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERD = ?" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ANSWERDLanguageID = " & _AnswerDLanguageID.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.CORRECTANSWER = ?" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.REMARK = ?" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.REMARKLanguageID = " & _RemarkLanguageID.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.LESSONID = " & _LessonID.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.DifficultyLevel = " & _DifficultyLevel.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.UNIVERSITYEXAMID = " & _UniversityExamID.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ENTEREDBY = '" & Database.CurrentUserID.ToString() & "'" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ENTRYDATE = current date" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ENTRYTIME = '" & Now.ToLongTimeString() & "'" & _
                                        " where " & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONID = " & _QuestionID.ToString()
        ' Seven values in ? order: question, answers A to D, correct answer, remark.
        cmdModifyQuestion.Parameters.Clear()
        AddTextParameter(cmdModifyQuestion, _MultipleChoiceQuestion)
        AddTextParameter(cmdModifyQuestion, _AnswerA)
        AddTextParameter(cmdModifyQuestion, _AnswerB)
        AddTextParameter(cmdModifyQuestion, _AnswerC)
        AddTextParameter(cmdModifyQuestion, _AnswerD)
        AddTextParameter(cmdModifyQuestion, _CorrectAnswer)
        AddTextParameter(cmdModifyQuestion, _Remark)
        ' True only when exactly one row was updated.
        If (cmdModifyQuestion.ExecuteNonQuery() = 1) Then
            cmdModifyQuestion.Parameters.Clear()
            Return True
        Else
            cmdModifyQuestion.Parameters.Clear()
            Return False
        End If

    End Function
    ''' <summary>
    ''' Writes a verification result to the multiple-choice row with _QuestionID: UserID unquoted
    ''' and ENTEREDBY quoted, both from the current user ID, the difficulty, the status code and its
    ''' description, plus a new entry date and time. No question or answer text changes; True only
    ''' when exactly one row matched.
    ''' </summary>
    Public Function UpdateVerificationStatusMultipleChoiceQuestion() As Boolean
        Dim cmdModifyQuestion As SACommand = Database.DeleteCommand
        cmdModifyQuestion.CommandText = "update " & strDatabaseName & ".MULTIPLECHOICEQUESTION set " & _
                                        "" & strDatabaseName & ".MULTIPLECHOICEQUESTION.UserID = " & Database.CurrentUserID.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.DifficultyLevel = " & _DifficultyLevel.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.VerificationStatus = " & _VerificationStatus.ToString() & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.VerificationStatusDescritpion = ?" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ENTEREDBY = '" & Database.CurrentUserID.ToString() & "'" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ENTRYDATE = current date" & _
                                        "," & strDatabaseName & ".MULTIPLECHOICEQUESTION.ENTRYTIME = '" & Now.ToLongTimeString() & "'" & _
                                        " where " & strDatabaseName & ".MULTIPLECHOICEQUESTION.QUESTIONID = " & _QuestionID.ToString()
        ' ToString on a Nothing description throws NullReferenceException here, so the field must
        ' be set, even to an empty string, before the call.
        Dim verificationDescription As String = _VerificationStatusDescription.ToString()
        cmdModifyQuestion.CommandType = CommandType.Text
        cmdModifyQuestion.Connection = Database.Connection
        cmdModifyQuestion.Parameters.Clear()
        ' The description is the only ? in this statement.
        AddTextParameter(cmdModifyQuestion, verificationDescription)
        If (cmdModifyQuestion.ExecuteNonQuery() = 1) Then
            cmdModifyQuestion.Parameters.Clear()
            Return True
        Else
            cmdModifyQuestion.Parameters.Clear()
            Return False
        End If

    End Function
    ''' <summary>
    ''' Nothing as the answer-language column means no language assignment is added for
    ''' CORRECTANSWER, so the 0 after it is never written.
    ''' </summary>
    Public Function UpdateTrueFalseQuestion() As Boolean
        Return UpdateQuestionOfTable("TRUEFALSEQUESTION", _TrueFalseQuestion, "CORRECTANSWER", _CorrectAnswer, Nothing, 0)
    End Function
    ''' <summary>
    ''' The blank answer and its language ID go to BLANKANSWER and BLANKANSWERLanguageID.
    ''' </summary>
    Public Function UpdateFillInTheBlanksQuestion() As Boolean
        Return UpdateQuestionOfTable("FILLINTHEBLANKSQUESTION", _FillInTheBlankQuestion, "BLANKANSWER", _BlankAnswer, "BLANKANSWERLanguageID", _BlankAnswerLanguageID)
    End Function
    ''' <summary>
    ''' The matching answer and its language ID go to MATCHINGANSWER and MATCHINGANSWERLanguageID.
    ''' </summary>
    Public Function UpdateMatchingColumnsQuestion() As Boolean
        Return UpdateQuestionOfTable("MATCHINGCOLUMNSQUESTION", _MatchingColumnQuestion, "MATCHINGANSWER", _MatchingAnswer, "MATCHINGANSWERLanguageID", _MatchingAnswerLanguageID)
    End Function
    ''' <summary>
    ''' Targets DONOTEXISTINDATABASE, the table the descriptive insert also uses; this update sets
    ''' REMARK from _Remark, which that insert does not write.
    ''' </summary>
    Public Function UpdateDescriptiveTypeQuestion() As Boolean
        Return UpdateQuestionOfTable("DONOTEXISTINDATABASE", _DescriptiveQuestion, "DESCRIPTIVEANSWER", _DescriptiveAnswer, "DESCRIPTIVEANSWERLanguageID", _DescriptiveAnswerLanguageID)
    End Function
    ''' <summary>
    ''' The update of UpdateMultipleChoiceQuestion for the other question tables: the same duplicate
    ''' check in the lesson, then the question, its answer (and the answer's language where the table
    ''' has one), remark, lesson, difficulty, exam and entry stamps of the row with this QUESTIONID.
    ''' </summary>
    Private Function UpdateQuestionOfTable(ByVal table As String, ByVal question As String, ByVal answerColumn As String, ByVal answer As String, ByVal answerLanguageColumn As String, ByVal answerLanguageID As Integer) As Boolean
        ' Database.DeleteCommand holds both the count and the update, as in
        ' UpdateMultipleChoiceQuestion.
        Dim cmdModifyQuestion As SACommand = Database.DeleteCommand
        Dim t As String = strDatabaseName & "." & table
        cmdModifyQuestion.Parameters.Clear()
        ' Excluding this QUESTIONID with <> does in one query what UpdateMultipleChoiceQuestion
        ' does in two: only another row in the target lesson with the same text blocks the update.
        ' Row 5 keeping its text counts 0 and updates; row 6 taking row 5's text counts 1 and
        ' returns False.
        cmdModifyQuestion.CommandText = "Select Count(*) from " & t & " where UPPER(" & t & ".QUESTION) = ? and " & t & ".LESSONID = " & _LessonID.ToString() & _
                                        " and " & t & ".QUESTIONID <> " & _QuestionID.ToString()
        AddTextParameter(cmdModifyQuestion, question)
        cmdModifyQuestion.CommandType = CommandType.Text
        cmdModifyQuestion.Connection = Database.Connection
        If (cmdModifyQuestion.ExecuteScalar() >= 1) Then
            cmdModifyQuestion.Parameters.Clear()
            Return False
        End If
        ' The optional fragment adds the answer-language assignment only when a column name is
        ' given, for example ",<db>.FILLINTHEBLANKSQUESTION.BLANKANSWERLanguageID = 4". Either way
        ' there are exactly three ? marks: question, answer, remark.
        cmdModifyQuestion.CommandText = "update " & t & " set " & t & ".QUESTION = ?" & _
                                        "," & t & ".QUESTIONLanguageID = " & _QuestionLanguageID.ToString() & _
                                        "," & t & "." & answerColumn & " = ?" & _
                                        If(answerLanguageColumn Is Nothing, "", "," & t & "." & answerLanguageColumn & " = " & answerLanguageID.ToString()) & _
                                        "," & t & ".REMARK = ?" & _
                                        "," & t & ".REMARKLanguageID = " & _RemarkLanguageID.ToString() & _
                                        "," & t & ".LESSONID = " & _LessonID.ToString() & _
                                        "," & t & ".DifficultyLevel = " & _DifficultyLevel.ToString() & _
                                        "," & t & ".UNIVERSITYEXAMID = " & _UniversityExamID.ToString() & _
                                        "," & t & ".ENTEREDBY = '" & Database.CurrentUserID.ToString() & "'" & _
                                        "," & t & ".ENTRYDATE = current date" & _
                                        "," & t & ".ENTRYTIME = '" & Now.ToLongTimeString() & "'" & _
                                        " where " & t & ".QUESTIONID = " & _QuestionID.ToString()
        ' The count's parameter is removed so the three update values start at the first ? mark.
        cmdModifyQuestion.Parameters.Clear()
        AddTextParameter(cmdModifyQuestion, question)
        AddTextParameter(cmdModifyQuestion, answer)
        AddTextParameter(cmdModifyQuestion, _Remark)
        ' True only when exactly one row was updated; the parameters are cleared afterwards in
        ' both cases.
        Dim updated As Boolean = (cmdModifyQuestion.ExecuteNonQuery() = 1)
        cmdModifyQuestion.Parameters.Clear()
        Return updated
    End Function
    ''' <summary>
    ''' Keeps one attempt row per QUESTIONID and user, where the user value is Database.CurrentUserID. If
    ''' a row exists and _AnswerStatus has text, that row's ANSWER and ENTRYTIME are overwritten. If
    ''' a row exists and _AnswerStatus is empty, nothing is written and False is returned. If no row
    ''' exists, a new one is inserted with QUEATTEMPTID one above the current maximum.
    ''' </summary>
    Public Function InsertNewQuestionAttemptRecord() As Boolean
        'Get the QueAttemptID Number to Insert the Functions
        Dim cmdImportQuestion As SACommand = Database.Command
        ' Existence test for this question and user; here both IDs are written inside quotes,
        ' while the update and insert below write them as bare numbers.
        cmdImportQuestion.CommandText = "Select Count(*) from " & strDatabaseName & ".QUESTIONATTEMPT " & _
                                        "where " & strDatabaseName & ".QUESTIONATTEMPT.QUESTIONID = '" & _QuestionID.ToString() & "'" & _
                                        " and " & strDatabaseName & ".QUESTIONATTEMPT.USERID = '" & Database.CurrentUserID.ToString() & "'"
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        If (cmdImportQuestion.ExecuteScalar() >= 1) Then
            ' In VB a Nothing string compares equal to "", so an unset _AnswerStatus also takes
            ' the path that writes nothing and returns False.
            If (_AnswerStatus <> "") Then
                cmdImportQuestion.Parameters.Clear()
                ' ANSWER takes the single ? value and ENTRYTIME the client's clock; QUEATTEMPTID
                ' of the existing row is left as it was.
                cmdImportQuestion.CommandText = "Update " & strDatabaseName & ".QUESTIONATTEMPT" & _
                                                " SET " & strDatabaseName & ".QUESTIONATTEMPT.ANSWER = ?" & _
                                                ", " & strDatabaseName & ".QUESTIONATTEMPT.ENTRYTIME ='" & Now.ToLongTimeString() & "'" & _
                                                " where " & strDatabaseName & ".QuestionAttempt.QUESTIONID = " & _QuestionID.ToString() & _
                                                " and " & strDatabaseName & ".QuestionAttempt.USERID = " & Database.CurrentUserID.ToString()
                AddTextParameter(cmdImportQuestion, _AnswerStatus)
                If (cmdImportQuestion.ExecuteScalar() >= 1) Then
                    cmdImportQuestion.Parameters.Clear()
                    Return True
                Else
                    cmdImportQuestion.Parameters.Clear()
                    Return True
                End If
            Else
                Return False
            End If
        Else
            cmdImportQuestion.Parameters.Clear()
            ' The new attempt ID follows the MAX plus one rule over the whole QUESTIONATTEMPT
            ' table, not per user: with attempts 1 to 20 present the next row gets 21, and an
            ' empty table gives 1.
            cmdImportQuestion.CommandText = "Select MAX(" & strDatabaseName & ".QUESTIONATTEMPT.QUEATTEMPTID) from " & strDatabaseName & ".QUESTIONATTEMPT where (" & strDatabaseName & ".QUESTIONATTEMPT.QUEATTEMPTID>=0)"
            If (IsDBNull(cmdImportQuestion.ExecuteScalar())) Then
                _QueAttemptID = 1
            Else
                _QueAttemptID = CInt(cmdImportQuestion.ExecuteScalar())
                _QueAttemptID = _QueAttemptID + 1
            End If
            cmdImportQuestion.Parameters.Clear()
            ' USERID and QUESTIONID are bare numbers and ENTRYTIME is client clock text; the
            ' answer is the only ?.
            cmdImportQuestion.CommandText = "insert into " & strDatabaseName & ".QUESTIONATTEMPT (" & _
                                            strDatabaseName & ".QUESTIONATTEMPT.QUEATTEMPTID, " & _
                                            strDatabaseName & ".QUESTIONATTEMPT.USERID, " & _
                                            strDatabaseName & ".QUESTIONATTEMPT.QUESTIONID, " & _
                                            strDatabaseName & ".QUESTIONATTEMPT.ANSWER, " & _
                                            strDatabaseName & ".QUESTIONATTEMPT.ENTRYTIME) values (" & _
                                            _QueAttemptID.ToString() & "," & _
                                            Database.CurrentUserID.ToString() & "," & _
                                            _QuestionID.ToString() & "," & _
                                            "?," & _
                                            "'" & Now.ToLongTimeString() & "'" & _
                                            ")"
            ' ToString on a Nothing _AnswerStatus throws NullReferenceException, so a first
            ' attempt needs a status, for example "N/A" to record an unanswered question that the
            ' count methods will report as not answered.
            AddTextParameter(cmdImportQuestion, _AnswerStatus.ToString())
            ' True only when exactly one attempt row was inserted.
            If (cmdImportQuestion.ExecuteNonQuery() = 1) Then
                cmdImportQuestion.Parameters.Clear()
                Return True
            Else
                cmdImportQuestion.Parameters.Clear()
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' Sets ANSWER and USERID on every QUESTIONATTEMPT row with _QuestionID, whatever user it had:
    ''' rows of users 4 and 9 for question 12 both become the current user's, with the new answer.
    ''' Returns True when at least one row changed, where the insert and update methods demand
    ''' exactly one.
    ''' </summary>
    Public Function UpdateQuestionAttemptStatusInMultipleChoiceQueAnsTable() As Boolean
        Dim cmdImportQuestion As SACommand = Database.DeleteCommand
        cmdImportQuestion.CommandText = "Update " & strDatabaseName & ".QUESTIONATTEMPT" & _
                                        " SET " & strDatabaseName & ".QUESTIONATTEMPT.USERID = " & Database.CurrentUserID.ToString() & _
                                        " , " & strDatabaseName & ".QUESTIONATTEMPT.ANSWER = ?" & _
                                        " where " & strDatabaseName & ".QUESTIONATTEMPT.QUESTIONID = " & _QuestionID.ToString()
        ' The one ? is the answer; USERID and QUESTIONID are concatenated into the text.
        cmdImportQuestion.Parameters.Clear()
        AddTextParameter(cmdImportQuestion, _AnswerStatus)
        cmdImportQuestion.CommandType = CommandType.Text
        cmdImportQuestion.Connection = Database.Connection
        Return (cmdImportQuestion.ExecuteNonQuery() <> 0)
    End Function
    ''' <summary>
    ''' Counts every row of this user in QUESTIONATTEMPT, like the four counts below.
    ''' It has no Try, so a failure reaches the caller. The Object from ExecuteScalar is converted
    ''' to Integer implicitly.
    ''' </summary>
    Public Function TotalQuestionsForCurrentUser() As Integer
        ' Each of the five count methods sets Database.InsertCommand's text before running it, so
        ' the last count called decides what that command holds afterwards.
        Database.InsertCommand.CommandText = "Select Count(*) from " & strDatabaseName & ".QUESTIONATTEMPT where " & _
                                                       strDatabaseName & ".QUESTIONATTEMPT.USERID = " & Database.CurrentUserID.ToString()
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        ' Every attempt row of the user counts once, whatever its ANSWER: with answers Right,
        ' Wrong, N/A and an empty string the total is 4.
        Return (Database.InsertCommand.ExecuteScalar())
    End Function
    ''' <summary>
    ''' Counts the user's rows whose ANSWER is anything but 'N/A'. With the four sample answers
    ''' Right, Wrong, N/A and an empty string it returns 3, so it can exceed right plus wrong (2). A
    ''' NULL ANSWER is counted neither here nor as not answered, since a comparison with NULL is
    ''' never true.
    ''' </summary>
    Public Function VisitedQuestionsForCurrentUser() As Integer
        Database.InsertCommand.CommandText = "Select Count(*) from " & strDatabaseName & ".QUESTIONATTEMPT where " & _
                                                       strDatabaseName & ".QUESTIONATTEMPT.USERID = " & _
                                                       Database.CurrentUserID.ToString() & _
                                                       " and " & strDatabaseName & ".QUESTIONATTEMPT.ANSWER <> 'N/A'"

        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        ' Any exception from the query, such as a lost connection, becomes 0, so a 0 can mean
        ' either no matching rows or a failure.
        Try
            Return (Database.InsertCommand.ExecuteScalar())
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Counts the user's rows whose ANSWER is 'Right'; with the four sample answers it returns 1.
    ''' </summary>
    Public Function RightAnsweredQuestionsForCurrentUser() As Integer
        Database.InsertCommand.CommandText = "Select Count(*) from " & strDatabaseName & ".QUESTIONATTEMPT where " & _
                                                       strDatabaseName & ".QUESTIONATTEMPT.USERID = " & _
                                                       Database.CurrentUserID.ToString() & _
                                                       " and " & strDatabaseName & ".QUESTIONATTEMPT.ANSWER = 'Right'"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        ' A failure returns 0, as in VisitedQuestionsForCurrentUser.
        Try
            Return (Database.InsertCommand.ExecuteScalar())
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Counts the user's rows whose ANSWER is 'Wrong'; with the four sample answers it returns 1,
    ''' and a failure returns 0.
    ''' </summary>
    Public Function WrongAnsweredQuestionsForCurrentUser() As Integer
        Database.InsertCommand.CommandText = "Select Count(*) from " & strDatabaseName & ".QUESTIONATTEMPT where " & _
                                                       strDatabaseName & ".QUESTIONATTEMPT.USERID = " & _
                                                       Database.CurrentUserID.ToString() & _
                                                       " and " & strDatabaseName & ".QUESTIONATTEMPT.ANSWER = 'Wrong'"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Try
            Return (Database.InsertCommand.ExecuteScalar())
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Counts rows holding 'N/A'. With VisitedQuestionsForCurrentUser it covers every non-NULL
    ''' ANSWER, so for a user without NULL answers the two add up to TotalQuestionsForCurrentUser: 3
    ''' + 1 = 4 for the sample answers.
    ''' </summary>
    Public Function NotAnsweredQuestionsForCurrentUser() As Integer
        Database.InsertCommand.CommandText = "Select Count(*) from " & strDatabaseName & ".QUESTIONATTEMPT where " & _
                                                       strDatabaseName & ".QUESTIONATTEMPT.USERID = " & _
                                                       Database.CurrentUserID.ToString() & _
                                                       " and " & strDatabaseName & ".QUESTIONATTEMPT.ANSWER = 'N/A'"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        ' A failure returns 0 here too, so the sum with the visited count can fall short of the
        ' total when one of the queries fails.
        Try
            Return (Database.InsertCommand.ExecuteScalar())
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class
