' Stores one language record's ID and name and writes it to tblLanguageMaster through the shared
' Database commands, adapter and DataSet. Callers set propLanguageName, plus propLanguageID for
' update or delete, before calling the insert, update or delete method, because these methods read
' the fields and take no arguments. Insert and update reject a name already held by another active
' row. Delete refuses while question, layout or material tables still refer to the ID.
' selectLanguageNames reloads a fixed list of tables in the shared DataSet, and the other methods
' return False when a check fails or the statement affects other than one row.
Imports App
Imports iAnywhere.Data.SQLAnywhere

Public Class LanguageMasterClass

    ''' <summary>
    ''' Holds the key used by update and delete; InsertLanguageName overwrites it with the newly
    ''' assigned ID.
    ''' </summary>
    Private intLanguageID As Integer

    ''' <summary>
    ''' Always sent as a bound parameter rather than concatenated into SQL text.
    ''' </summary>
    Private strLanguageName As String

    Public Property propLanguageID() As Integer
        Set(value As Integer)
            intLanguageID = value
        End Set
        Get
            Return intLanguageID
        End Get
    End Property

    Public Property propLanguageName() As String
        Set(value As String)
            strLanguageName = value
        End Set
        Get
            Return strLanguageName
        End Get
    End Property

    ''' <summary>
    ''' Returns False without inserting if an active row already has this name. On success the new
    ''' ID stays in intLanguageID, so a caller can read propLanguageID afterwards.
    ''' </summary>
    Public Function InsertLanguageName() As Boolean
        Database.Command.CommandText = "Select Count(*) from tblLanguageMaster where LanguageName = ? and isActive = 1 "
        Database.Command.CommandType = CommandType.Text
        Database.Command.Connection = Database.Connection
        Database.Command.Parameters.Clear()
        Database.Command.Parameters.Add(New SAParameter("LanguageName", strLanguageName))

        If Database.Command.ExecuteScalar >= 1 Then
            Database.Command.Parameters.Clear()
            Return False
        Else
            Database.Command.Parameters.Clear()
            ' The maximum is taken over all rows, inactive ones included, so an ID is never reused
            ' while any row holds it; for example, a maximum of 7 gives a new ID of 8.
            Database.Command.CommandText = "Select max(LanguageID) from tblLanguageMaster"
            ' An empty table makes max return DBNull, so numbering starts at 1.
            If IsDBNull(Database.Command.ExecuteScalar()) Then
                intLanguageID = 1
            Else
                intLanguageID = Database.Command.ExecuteScalar()
                intLanguageID = intLanguageID + 1
            End If
            Database.Command.Parameters.Clear()
            ' Parameters bind by position to the question marks, so the name must be added before
            ' EntryDate. EntryTime is stored as a long time string, not a bound value.
            Database.Command.CommandText = "Insert into tblLanguageMaster(LanguageID, LanguageName,UserID,EntryDate,EntryTime, isActive, isSys) values(" & intLanguageID.ToString & ", ?," & Database.CurrentUserID.ToString & ",?,'" & Now.ToLongTimeString & "',1,0)"
            Database.Command.Parameters.Add(New SAParameter("LanguageName", strLanguageName))
            Database.Command.Parameters.Add(New SAParameter("EntryDate", Now.Date))
            ' Success means exactly one affected row; the parameters are cleared on both paths so
            ' the next command using this shared object starts empty.
            If Database.Command.ExecuteNonQuery = 1 Then
                Database.Command.Parameters.Clear()
                Return True
            Else
                Database.Command.Parameters.Clear()
                Return False
            End If
        End If

    End Function

    ''' <summary>
    ''' Always returns True; any database error surfaces as an exception instead.
    ''' </summary>
    Public Function selectLanguageNames() As Boolean
        Database.InsertCommand.CommandText = "Select * from tblLanguageMaster"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        ' Every Fill below goes through this adapter, so each one runs whatever SelectCommand is
        ' set here.
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        ' Fill adds rows to an existing table, so each table is cleared first; this makes a reload
        ' replace the rows instead of duplicating them.
        If Database.DataSet.Tables.Contains("tblLanguageMaster") Then Database.DataSet.Tables("tblLanguageMaster").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblLanguageMaster")
        If Database.DataSet.Tables.Contains("tblTheoryQuestions") Then Database.DataSet.Tables("tblTheoryQuestions").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblTheoryQuestions")

        If Database.DataSet.Tables.Contains("tblProblemSolvingQuestions") Then Database.DataSet.Tables("tblProblemSolvingQuestions").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblProblemSolvingQuestions")

        If Database.DataSet.Tables.Contains("tblQuickTestQuestions") Then Database.DataSet.Tables("tblQuickTestQuestions").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblQuickTestQuestions")

        If Database.DataSet.Tables.Contains("tblQuestionPaperLayout") Then Database.DataSet.Tables("tblQuestionPaperLayout").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblQuestionPaperLayout")

        If Database.DataSet.Tables.Contains("tblLayoutNames") Then Database.DataSet.Tables("tblLayoutNames").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblLayoutNames")

        If Database.DataSet.Tables.Contains("tblStudentMaterial") Then Database.DataSet.Tables("tblStudentMaterial").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblStudentMaterial")

        If Database.DataSet.Tables.Contains("tblMaterialTheoryQuestions") Then Database.DataSet.Tables("tblMaterialTheoryQuestions").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblMaterialTheoryQuestions")

        If Database.DataSet.Tables.Contains("tblMaterialProblemSolvingQuestions") Then Database.DataSet.Tables("tblMaterialProblemSolvingQuestions").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblMaterialProblemSolvingQuestions")

        If Database.DataSet.Tables.Contains("tblMaterialQuickTestQuestions") Then Database.DataSet.Tables("tblMaterialQuickTestQuestions").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblMaterialQuickTestQuestions")

        If Database.DataSet.Tables.Contains("tblStudentMaterialTypeName") Then Database.DataSet.Tables("tblStudentMaterialTypeName").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblStudentMaterialTypeName")

        If Database.DataSet.Tables.Contains("tblLanguageLineType") Then Database.DataSet.Tables("tblLanguageLineType").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblLanguageLineType")

        If Database.DataSet.Tables.Contains("tblNotions") Then Database.DataSet.Tables("tblNotions").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblNotions")

        If Database.DataSet.Tables.Contains("tblFigures") Then Database.DataSet.Tables("tblFigures").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblFigures")

        If Database.DataSet.Tables.Contains("tblSentenceType") Then Database.DataSet.Tables("tblSentenceType").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblSentenceType")

        If Database.DataSet.Tables.Contains("tblExercise") Then Database.DataSet.Tables("tblExercise").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "tblExercise")
        Return True
    End Function

    ''' <summary>
    ''' Only the five tables named in the query are checked for references before the delete.
    ''' </summary>
    Public Function DeleteLanguageName() As Boolean

        ' The ID is an integer, so concatenating its text cannot inject SQL. The CASE yields 1 if
        ' any referencing row exists, else 0.
        Database.SelectCommand.CommandText = "Select case when exists(Select * from tblTheoryQuestions where LanguageID = " & intLanguageID.ToString & " UNION Select * from tblProblemSolvingQuestions where LanguageID = " & intLanguageID.ToString & " Union Select * from tblQuickTestQuestions where LanguageID = " & intLanguageID.ToString & " Union Select * from tblQuestionPaperLayout where LanguageID = " & intLanguageID.ToString & " Union Select * from tblStudentMaterial where LanguageID = " & intLanguageID.ToString & ") then 1 else 0 end"
        Database.SelectCommand.CommandType = CommandType.Text
        Database.SelectCommand.Connection = Database.Connection

        If Database.SelectCommand.ExecuteScalar >= 1 Then
            Database.SelectCommand.Parameters.Clear()
            Return False
        Else
            Database.SelectCommand.Parameters.Clear()
            Database.SelectCommand.CommandText = "Delete tblLanguageMaster where LanguageID = " & intLanguageID.ToString & ""
            ' Returns False when no row had this ID, as well as when more than one row matched.
            If Database.SelectCommand.ExecuteNonQuery = 1 Then
                Database.SelectCommand.Parameters.Clear()
                Return True
            Else
                Database.SelectCommand.Parameters.Clear()
                Return False
            End If
        End If

    End Function

    ''' <summary>
    ''' Allows a rename when no active row has the new name, or when the only match is this same ID.
    ''' For example, saving ID 3 as "French" while ID 3 is already "French" proceeds, but saving ID
    ''' 5 as "French" returns False.
    ''' </summary>
    Public Function UpdateLanguageName() As Boolean

        Database.DeleteCommand.CommandText = "Select count(*) from tblLanguageMaster where LanguageName = ? and isActive = 1"
        Database.DeleteCommand.CommandType = CommandType.Text
        Database.DeleteCommand.Connection = Database.Connection
        Database.DeleteCommand.Parameters.Clear()
        Database.DeleteCommand.Parameters.Add(New SAParameter("LanguageName", strLanguageName))

        ' An empty Then branch means no clash, so control falls through to the update.
        If Database.DeleteCommand.ExecuteScalar < 1 Then
        Else
            ' This query has no Parameters.Add of its own; its question mark binds to the name
            ' parameter still attached from the first count.
            Database.DeleteCommand.CommandText = "Select count(*) from tblLanguageMaster where LanguageName = ? and LanguageID = " & intLanguageID.ToString & ""
            If Database.DeleteCommand.ExecuteScalar >= 1 Then
            Else
                Database.DeleteCommand.Parameters.Clear()
                Return False
            End If
        End If

        ' Only name, user and date change; EntryTime, isActive and isSys keep their stored values.
        Database.DeleteCommand.CommandText = "update tblLanguageMaster set LanguageName = ?, UserID = " & Database.CurrentUserID.ToString & ", EntryDate = ? where LanguageID = " & intLanguageID.ToString & ""
        Database.DeleteCommand.Parameters.Clear()
        Database.DeleteCommand.Parameters.Add(New SAParameter("LanguageName", strLanguageName))
        Database.DeleteCommand.Parameters.Add(New SAParameter("EntryDate", Now.Date))
        If Database.DeleteCommand.ExecuteNonQuery = 1 Then
            Database.DeleteCommand.Parameters.Clear()
            Return True
        Else
            Database.DeleteCommand.Parameters.Clear()
            Return False
        End If

    End Function

End Class
