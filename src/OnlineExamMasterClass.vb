' Holds the settings of one online exam in private fields, exposed through plain properties, and
' passes them to stored procedures through a shared Database object. Callers set the properties
' first. They then call InsertOnlineExam or UpdateOnlineExam, which copy the fields into new SQL
' parameters on a shared command, run it, and report success only when exactly one row is
' affected. selectOnlineExamInfo takes no input and loads rows into a table named "talbeInfo" in
' the shared Database.DataSet. Every method reuses Database's commands, connection and adapter, so
' their setup and state are shared with any other code using them.
Imports App

Public Class OnlineExamMasterClass
    ''' <summary>
    ''' Only UpdateOnlineExam sends this value; InsertOnlineExam never passes it to its procedure.
    ''' </summary>
    Private pExamID As Integer
    Private pExamName, pExamTitle As String
    Private pExamTime, pExamSubject As Integer
    ''' <summary>
    ''' These ID lists are stored and sent as single strings exactly as given, with nothing here
    ''' splitting or checking them; each one's parameter allows at most 1000 characters.
    ''' </summary>
    Private pDifficultyLevelIDList, pLessonIDList As String
    ''' <summary>
    ''' Sent to the database as a SQL bit, so False becomes 0 and True becomes 1.
    ''' </summary>
    Private pExamMethod As Boolean

    ''' <summary>
    ''' Question counts and per-question marks are sent as Int just as set; nothing here checks for
    ''' negative values or works out a total.
    ''' </summary>
    Private pTotalMulQues, pMarkForEachMulQues As Integer
    Private pTotalTrueFalseQues, pMarkForEachTrueFalse As Integer

    ''' <summary>
    ''' Each of these two lists has a 2000-character parameter, twice the size allowed for the
    ''' difficulty and lesson lists.
    ''' </summary>
    Private pMulQuesIDList, pTrueFalseQuesIDList As String

    ''' <summary>
    ''' Each property only reads or writes its field, with no validation; a new value reaches the
    ''' database only when InsertOnlineExam or UpdateOnlineExam is called later.
    ''' </summary>
    Public Property propExamID As Integer
        Get
            Return pExamID
        End Get
        Set(ByVal value As Integer)
            pExamID = value
        End Set
    End Property

    Public Property propExamName As String
        Get
            Return pExamName
        End Get
        Set(ByVal value As String)
            pExamName = value
        End Set
    End Property
    Public Property propExamTitle As String
        Get
            Return pExamTitle
        End Get
        Set(ByVal value As String)
            pExamTitle = value
        End Set
    End Property
    Public Property propExamTime As Integer
        Get
            Return pExamTime
        End Get
        Set(ByVal value As Integer)
            pExamTime = value
        End Set
    End Property
    Public Property propExamSubject As Integer
        Get
            Return pExamSubject
        End Get
        Set(ByVal value As Integer)
            pExamSubject = value
        End Set
    End Property
    Public Property propDifficultyLevelIDList As String
        Get
            Return pDifficultyLevelIDList
        End Get
        Set(ByVal value As String)
            pDifficultyLevelIDList = value
        End Set
    End Property
    Public Property propLessonIDList As String
        Get
            Return pLessonIDList
        End Get
        Set(ByVal value As String)
            pLessonIDList = value
        End Set
    End Property
    Public Property propExamMethod As Boolean
        Get
            Return pExamMethod
        End Get
        Set(ByVal value As Boolean)
            pExamMethod = value
        End Set
    End Property
    Public Property propTotalMulQues As Integer
        Get
            Return pTotalMulQues
        End Get
        Set(ByVal value As Integer)
            pTotalMulQues = value
        End Set
    End Property
    Public Property propMarkForEachMulQues As Integer
        Get
            Return pMarkForEachMulQues
        End Get
        Set(ByVal value As Integer)
            pMarkForEachMulQues = value
        End Set
    End Property
    Public Property propTotalTrueFalseQues As Integer
        Get
            Return pTotalTrueFalseQues
        End Get
        Set(ByVal value As Integer)
            pTotalTrueFalseQues = value
        End Set
    End Property
    Public Property propMarkForEachTrueFalse As Integer
        Get
            Return pMarkForEachTrueFalse
        End Get
        Set(ByVal value As Integer)
            pMarkForEachTrueFalse = value
        End Set
    End Property
    Public Property propMulQuesIDList As String
        Get
            Return pMulQuesIDList
        End Get
        Set(ByVal value As String)
            pMulQuesIDList = value
        End Set
    End Property
    Public Property propTrueFalseQuesIDList As String
        Get
            Return pTrueFalseQuesIDList
        End Get
        Set(ByVal value As String)
            pTrueFalseQuesIDList = value
        End Set
    End Property

    ''' <summary>
    ''' Runs the InsertOnlineExam procedure on the shared Database.Command and returns True only
    ''' when ExecuteNonQuery reports exactly 1 affected row; a count of 0 or 2 returns False, as
    ''' does -1, which SQL Server gives when the procedure turns row counting off.
    ''' </summary>
    Public Function InsertOnlineExam() As Boolean
        Database.Command.CommandText = "InsertOnlineExam"
        Database.Command.CommandType = CommandType.StoredProcedure
        Database.Command.Connection = Database.Connection

        ' These locals have the same names as the fields and hide them inside this method, so the
        ' assignments below need Me. to read the stored values rather than the new parameter
        ' objects.
        Dim pExamName As New SqlClient.SqlParameter("@pExamName", SqlDbType.NVarChar, 50)
        Dim pExamTitle As New SqlClient.SqlParameter("@pExamTitle", SqlDbType.NVarChar, 100)
        Dim pExamTime As New SqlClient.SqlParameter("@pExamTime", SqlDbType.Int)
        Dim pExamSubject As New SqlClient.SqlParameter("@pExamSubject", SqlDbType.Int)
        Dim pDifficultyLevelIDList As New SqlClient.SqlParameter("@pDifficultyLevelIDList", SqlDbType.NVarChar, 1000)
        Dim pLessonIDList As New SqlClient.SqlParameter("@pLessonIDList", SqlDbType.NVarChar, 1000)
        Dim pExamMethod As New SqlClient.SqlParameter("@pExamMethod", SqlDbType.Bit)

        Dim pTotalMulQues As New SqlClient.SqlParameter("@pTotalMulQues", SqlDbType.Int)
        Dim pMarkForEachMulQues As New SqlClient.SqlParameter("@pMarkForEachMulQues", SqlDbType.Int)
        Dim pTotalTrueFalseQues As New SqlClient.SqlParameter("@pTotalTrueFalseQues", SqlDbType.Int)
        Dim pMarkForEachTrueFalse As New SqlClient.SqlParameter("@pMarkForEachTrueFalse", SqlDbType.Int)

        Dim pMulQuesIDList As New SqlClient.SqlParameter("@pMulQuesIDList", SqlDbType.NVarChar, 2000)
        Dim pTrueFalseQuesIDList As New SqlClient.SqlParameter("@pTrueFalseQuesIDList", SqlDbType.NVarChar, 2000)


        ' A string field never set is Nothing, which leaves its parameter with no value; SQL
        ' Server then treats that parameter as not supplied.
        pExamName.Value = Me.pExamName
        pExamTitle.Value = Me.pExamTitle
        pExamTime.Value = Me.pExamTime
        pExamSubject.Value = Me.pExamSubject
        pDifficultyLevelIDList.Value = Me.pDifficultyLevelIDList
        pLessonIDList.Value = Me.pLessonIDList
        pExamMethod.Value = Me.pExamMethod

        pTotalMulQues.Value = Me.pTotalMulQues
        pMarkForEachMulQues.Value = Me.pMarkForEachMulQues
        pTotalTrueFalseQues.Value = Me.pTotalTrueFalseQues
        pMarkForEachTrueFalse.Value = Me.pMarkForEachTrueFalse

        pMulQuesIDList.Value = Me.pMulQuesIDList
        pTrueFalseQuesIDList.Value = Me.pTrueFalseQuesIDList

        ' With CommandType.StoredProcedure, SqlClient matches parameters by name, so these names
        ' must match the procedure's own and the order of adding does not matter.
        Database.Command.Parameters.Add(pExamName)
        Dim A As Integer = Database.Command.Parameters.Add(pExamTitle)
        Dim A1 As Integer = Database.Command.Parameters.Add(pExamTime)
        Database.Command.Parameters.Add(pExamSubject)
        Dim A2 As Integer = Database.Command.Parameters.Add(pDifficultyLevelIDList)
        Dim A3 As Integer = Database.Command.Parameters.Add(pLessonIDList)
        Dim A4 As Integer = Database.Command.Parameters.Add(pExamMethod)

        Database.Command.Parameters.Add(pTotalMulQues)
        Database.Command.Parameters.Add(pMarkForEachMulQues)
        Dim A7 As Integer = Database.Command.Parameters.Add(pTotalTrueFalseQues)
        Database.Command.Parameters.Add(pMarkForEachTrueFalse)

        Dim A8 As Integer = Database.Command.Parameters.Add(pMulQuesIDList)
        Dim A9 As Integer = Database.Command.Parameters.Add(pTrueFalseQuesIDList)

        ' The parameters are cleared on both paths because the command is shared; without this,
        ' the next call would add a second parameter with each name.
        If (Database.Command.ExecuteNonQuery = 1) Then
            Database.Command.Parameters.Clear()
            Return True
        Else
            Database.Command.Parameters.Clear()
            Return False
        End If
    End Function

    ''' <summary>
    ''' Uses Database.InsertCommand as the adapter's select command, so that command's text and type
    ''' are changed for later users too; results are read from Database.DataSet.Tables("talbeInfo").
    ''' </summary>
    Public Function selectOnlineExamInfo() As Boolean
        Database.InsertCommand.CommandText = "selectOnlineExamInfo"
        Database.InsertCommand.CommandType = CommandType.StoredProcedure
        Database.InsertCommand.Connection = Database.Connection

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        ' On the first call the table does not exist yet, and Tables("talbeInfo") would return
        ' Nothing. Clearing it on later calls stops Fill from adding new rows to the rows already
        ' there.
        If Database.DataSet.Tables.Contains("talbeInfo") Then
            Database.DataSet.Tables("talbeInfo").Clear()
        End If
        ' Fill opens and closes a closed connection itself and creates the "talbeInfo" table the
        ' first time; the value it returns is the number of rows loaded.
        Dim A As Integer = Database.DataAdapter.Fill(Database.DataSet, "talbeInfo")


    End Function

    Public Function UpdateOnlineExam() As Boolean
        Database.DeleteCommand.CommandText = "UpdateOnlineExam"
        Database.DeleteCommand.CommandType = CommandType.StoredProcedure
        Database.DeleteCommand.Connection = Database.Connection

        ' Added first here, but since names are matched, its position only matters for
        ' readability.
        Dim pExamID As New SqlClient.SqlParameter("@pExamID", SqlDbType.Int)
        Dim pExamName As New SqlClient.SqlParameter("@pExamName", SqlDbType.NVarChar, 50)
        Dim pExamTitle As New SqlClient.SqlParameter("@pExamTitle", SqlDbType.NVarChar, 100)
        Dim pExamTime As New SqlClient.SqlParameter("@pExamTime", SqlDbType.Int)
        Dim pExamSubject As New SqlClient.SqlParameter("@pExamSubject", SqlDbType.Int)
        Dim pDifficultyLevelIDList As New SqlClient.SqlParameter("@pDifficultyLevelIDList", SqlDbType.NVarChar, 1000)
        Dim pLessonIDList As New SqlClient.SqlParameter("@pLessonIDList", SqlDbType.NVarChar, 1000)
        Dim pExamMethod As New SqlClient.SqlParameter("@pExamMethod", SqlDbType.Bit)

        Dim pTotalMulQues As New SqlClient.SqlParameter("@pTotalMulQues", SqlDbType.Int)
        Dim pMarkForEachMulQues As New SqlClient.SqlParameter("@pMarkForEachMulQues", SqlDbType.Int)
        Dim pTotalTrueFalseQues As New SqlClient.SqlParameter("@pTotalTrueFalseQues", SqlDbType.Int)
        Dim pMarkForEachTrueFalse As New SqlClient.SqlParameter("@pMarkForEachTrueFalse", SqlDbType.Int)

        Dim pMulQuesIDList As New SqlClient.SqlParameter("@pMulQuesIDList", SqlDbType.NVarChar, 2000)
        Dim pTrueFalseQuesIDList As New SqlClient.SqlParameter("@pTrueFalseQuesIDList", SqlDbType.NVarChar, 2000)


        ' Me. is needed for the same reason as in InsertOnlineExam: the local parameters hide the
        ' fields with the same names.
        pExamID.Value = Me.pExamID
        pExamName.Value = Me.pExamName
        pExamTitle.Value = Me.pExamTitle
        pExamTime.Value = Me.pExamTime
        pExamSubject.Value = Me.pExamSubject
        pDifficultyLevelIDList.Value = Me.pDifficultyLevelIDList
        pLessonIDList.Value = Me.pLessonIDList
        pExamMethod.Value = Me.pExamMethod

        pTotalMulQues.Value = Me.pTotalMulQues
        pMarkForEachMulQues.Value = Me.pMarkForEachMulQues
        pTotalTrueFalseQues.Value = Me.pTotalTrueFalseQues
        pMarkForEachTrueFalse.Value = Me.pMarkForEachTrueFalse

        pMulQuesIDList.Value = Me.pMulQuesIDList
        pTrueFalseQuesIDList.Value = Me.pTrueFalseQuesIDList

        Database.DeleteCommand.Parameters.Add(pExamID)
        Dim A As Integer = Database.DeleteCommand.Parameters.Add(pExamName)
        Database.DeleteCommand.Parameters.Add(pExamTitle)
        Dim A1 As Integer = Database.DeleteCommand.Parameters.Add(pExamTime)
        Database.DeleteCommand.Parameters.Add(pExamSubject)
        Dim A3 As Integer = Database.DeleteCommand.Parameters.Add(pDifficultyLevelIDList)
        Dim A4 As Integer = Database.DeleteCommand.Parameters.Add(pLessonIDList)
        Dim A5 As Integer = Database.DeleteCommand.Parameters.Add(pExamMethod)

        Dim A6 As Integer = Database.DeleteCommand.Parameters.Add(pTotalMulQues)
        Dim A7 As Integer = Database.DeleteCommand.Parameters.Add(pMarkForEachMulQues)
        Dim A8 As Integer = Database.DeleteCommand.Parameters.Add(pTotalTrueFalseQues)
        Dim A9 As Integer = Database.DeleteCommand.Parameters.Add(pMarkForEachTrueFalse)

        Database.DeleteCommand.Parameters.Add(pMulQuesIDList)
        Dim A11 As Integer = Database.DeleteCommand.Parameters.Add(pTrueFalseQuesIDList)

        ' Both paths clear the parameters so the shared DeleteCommand has none when it is next
        ' used.
        If (Database.DeleteCommand.ExecuteNonQuery = 1) Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If
    End Function

End Class
