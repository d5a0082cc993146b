' Shared state and helpers for the whole application: one database connection with its commands,
' adapter and DataSet; the table and column names the SQL is built from; exam and navigation
' counters; and routines that clear, enable, disable or recolor form inputs. Callers must run
' OpenConnection before any command uses Connection, and call CloseConnection when they are done.
' The fields are module-level, so every form reads and writes the same values.
Imports Computer_Question_Bank
Imports System.Data
Imports iAnywhere.Data.SQLAnywhere
Imports C1.Win.C1List
Imports C1.Win.C1Input


Namespace Global.App
Module Database

    Public IsReady As Boolean
    Public CourseIDList As String
    Public SubjectIDList As String
    Public LessonIDList As String
    Public ServerName As String
    Public ExamCreatedAt As Date
    Public ExamTimeMinutes As Integer
    Public ExamName As String
    Public CorrectCount As Integer
    Public WrongCount As Integer
    Public AttemptCount As Integer
    Public TimeLimit As Integer
    Public MinScore As Integer
    Public MaxScore As Integer
    Public QuestionCount As Integer
    Public ChoiceCount As Integer
    Public RowIndex As Integer
    Public ColumnIndex As Integer
    Public LevelNumber As Integer
    Public TopicNumber As Integer
    Public ChapterNumber As Integer
    Public SectionNumber As Integer
    Public ItemNumber As Integer
    Public SelectSql As String
    Public InsertSql As String
    Public UpdateSql As String
    Public DeleteSql As String
    Public FilterText As String
    Public SearchText As String
    Public ImagePath As String
    Public AudioPath As String
    Public ExportPath As String
    Public BackupPath As String
    Public LogPath As String

    Public Connection As New SAConnection 'create conection to database
    ''' <summary>
    ''' With As New in a multi-variable declaration, VB gives each of the four names its own
    ''' SACommand instance, so they do not share one object.
    ''' </summary>
    Public Command, InsertCommand, DeleteCommand, SelectCommand As New SACommand
    Public DataAdapter As New SADataAdapter
    Public DataSet As New System.Data.DataSet
    Private conString As String = ""
    Public DefaultTitle As String = StringTable.ReadString(134710)
    Public ErrorTitle As String = StringTable.ReadString(66751)

    Public CurrentIndex As Integer = 0

    Public IsEnabled As Boolean = True
    Public PromptText As String = StringTable.ReadString(134928)

    Public DialogTitle As String = StringTable.ReadString(134949)

    Public IsDirty As Boolean = False

    Public Answer As String = ""

    Public ExamQuestionIDList As String = Nothing

    Public LastError As String = Nothing

    Public CurrentUserID As Integer = 1

    Public CurrentUserName As String = StringTable.ReadString(135014)

    ''' <summary>
    ''' The integer 1 is implicitly converted, so CurrentPage starts as the string "1".
    ''' </summary>
    Public CurrentPage As String = 1

    ''' <summary>
    ''' The database that holds the question tables; QuestionBankCreationClass qualifies its SQL with it.
    ''' </summary>
    Public strDatabaseName As String = "DB_CREATOR"

    ''' <summary>
    ''' Table and column names LessonMasterClass builds its SQL from; the t* names also name the
    ''' DataSet tables the selects fill.
    ''' </summary>
    Public tLessons As String = "Lessons"
    Public tLessons_Subjects As String = StringTable.ReadString(12590)
    Public tbQuestionBank As String = "tbQuestionBank"
    ''' <summary>
    ''' Module field initializers run in textual order, so strDatabaseName is already set here;
    ''' reassigning strDatabaseName later does not change tQuestions.
    ''' </summary>
    Public tQuestions As String = strDatabaseName & ".MULTIPLECHOICEQUESTION"
    Public tSetsHeaderMap As String = "SetsHeaderMap"
    Public tSet_Questions As String = "Set_Questions"
    Public tQuestionPapers As String = "QuestionPapers"
    Public tAnnotatedQuestions As String = "AnnotatedQuestions"
    Public fLessonID As String = "LessonID"
    Public fLessonName As String = "LessonName"
    Public fSubjectID As String = "SubjectID"
    Public fDisplayOrder As String = "DisplayOrder"
    Public fVerifiedByUserID As String = "VerifiedByUserID"
    Public fUpdatedByUserID As String = "UserID"
    Public fUpdatedAt As String = "UpdatedAt"

    ''' <summary>
    ''' An upper bound of 50 gives 51 elements, indexes 0 through 50.
    ''' </summary>
    Public Records As QuestionRecord() = New QuestionRecord(50) {}


    Public Function OpenConnection() As Boolean
        Try
            ' The connection string is a stored prefix, then the executable's startup folder, then
            ' a stored suffix, so the database location follows wherever the application runs
            ' from.
            conString = StringTable.ReadString(134263) & Application.StartupPath & StringTable.ReadString(134469)

            Connection.ConnectionString = conString

            Connection.Open()

        Catch ex As System.Exception
            ' Shows the driver's own error text first, then a general message, and then the
            ' application shuts down.
            MsgBox(ex.Message, MsgBoxStyle.Critical, DialogTitle)
            MsgBox(StringTable.ReadString(134643), MsgBoxStyle.Exclamation, DialogTitle)
            ' Application.Exit asks the message loops to close but does not stop this method, so
            ' control still returns to the caller afterwards.
            Application.Exit()
        End Try
    End Function
    Public Function CloseConnection() As Boolean

        Connection.Close()

        ' Nothing converts to False for a Boolean, so this function returns False every time.
        Return Nothing
    End Function


    ''' <summary>
    ''' Clears only TextBoxes and ComboBoxes placed directly on the form or directly inside a
    ''' GroupBox. Controls inside other containers, or nested two levels deep, are left unchanged.
    ''' </summary>
    Sub ClearInputs(ByVal oBJ As Form)
        For Each C As Control In oBJ.Controls
            If TypeOf C Is TextBox Then
                Dim TXT As TextBox = C
                TXT.Text = Nothing
            ElseIf TypeOf C Is ComboBox Then
                Dim Cbo As ComboBox = C
                Cbo.Text = Nothing
            ElseIf TypeOf C Is GroupBox Then
                For Each C1 As Control In C.Controls
                    If TypeOf C1 Is TextBox Then
                        Dim TXT As TextBox = C1
                        TXT.Text = Nothing
                    ElseIf TypeOf C1 Is ComboBox Then
                        Dim Cbo As ComboBox = C1
                        Cbo.Text = Nothing
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' The turquoise marking stays until ResetControlColor, EnableControl or ResetInputColors sets
    ''' the color back to white.
    ''' </summary>
    Sub HighlightControl(ByVal c As Control)

        c.BackColor = Color.Turquoise

    End Sub

    ''' <summary>
    ''' Sets the color back to white so that a field re-enabled after DisableControl no longer looks
    ''' greyed out.
    ''' </summary>
    Sub EnableControl(ByVal c As Control)
        c.Enabled = True
        c.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Gainsboro is the greyed look that EnableControl reverses.
    ''' </summary>
    Sub DisableControl(ByVal c As Control)
        c.Enabled = False
        c.BackColor = Color.Gainsboro
    End Sub

    Sub ResetControlColor(ByVal c As Control)
        c.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Walks the controls the same way ClearInputs does, so controls that ClearInputs skips also
    ''' keep any highlight set by HighlightControl.
    ''' </summary>
    Sub ResetInputColors(ByVal ocj As Form)
        For Each C As Control In ocj.Controls
            If TypeOf C Is TextBox Then
                Dim TXT As TextBox = C
                TXT.BackColor = Color.White
            ElseIf TypeOf C Is ComboBox Then
                Dim Cbo As ComboBox = C
                Cbo.BackColor = Color.White
            ElseIf TypeOf C Is GroupBox Then
                For Each C1 As Control In C.Controls
                    If TypeOf C1 Is TextBox Then
                        Dim TXT As TextBox = C1
                        TXT.BackColor = Color.White
                    ElseIf TypeOf C1 Is ComboBox Then
                        Dim Cbo As ComboBox = C1
                        Cbo.BackColor = Color.White
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Holds a number and its text; the shared Records array is made of these.
    ''' </summary>
    Public Structure QuestionRecord
        Public Number As Integer
        Public Text As String
    End Structure

End Module
End Namespace
