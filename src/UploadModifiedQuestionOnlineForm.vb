Imports MySql.Data.MySqlClient
Imports App

Public Class UploadModifiedQuestionOnlineForm
    ''' <summary>
    ''' Holds the connection to the online database; each upload run replaces it with a new
    ''' instance, and the run's Finally block closes it.
    ''' </summary>
    Dim ConnectionOnline As New MySqlConnection

    ''' <summary>
    ''' Holds the access code entered during the last load; the upload's DELETE uses it, so an
    ''' upload always acts on the code whose rows are shown in the grid.
    ''' </summary>
    Dim OnlineAccessCode As String = ""

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub UploadModifiedQuestionOnlineForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Turns off the runtime check that raises an exception when a control is touched from a
        ' thread other than the one that created it.
        Control.CheckForIllegalCrossThreadCalls = False
        UploadStatusLabel.Text = ""

    End Sub

    Private Sub LoadModifiedQuestionsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadModifiedQuestionsButton.Click
        LoadModifiedQuestionsToUploadOnline()
    End Sub

    ''' <summary>
    ''' Asks for an access code, fills the shared "onlineteachertable" with the matching list rows,
    ''' and binds them to the grid. UploadButton is enabled only when at least one row came back,
    ''' which is what lets UploadWorker run.
    ''' </summary>
    Private Sub LoadModifiedQuestionsToUploadOnline()

        ' Clearing the code first means the check below always prompts, so the user enters a code
        ' on every load.
        OnlineAccessCode = ""

        If HaveInternetConnection() = False Then
            MsgBox("Please Connect To Internet First!", MsgBoxStyle.Exclamation, Database.DialogTitle)
            ' Disabling upload here stops rows from an earlier load being uploaded while the
            ' machine is offline.
            Me.UploadButton.Enabled = False
            Exit Sub
        End If

        Try
            If OnlineAccessCode = "" Then
                OnlineAccessCode = InputBox("Enter The Online Access Code To Fetch Modified Questions", Database.DialogTitle, "")
                If OnlineAccessCode = "" Then
                    Me.UploadButton.Enabled = False
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Dim res = MsgBox("Problem Getting Teacher's Code from Online Database!", 0 + 0, Nothing)
        End Try


        ' The shared InsertCommand is reused for this SELECT; its parameters are cleared before
        ' the access code is bound, so values left over from an earlier use are not sent.
        Database.InsertCommand.CommandText = "SELECT * FROM online_modified_questions_list_table WHERE teacher_access_code = @teacher_access_code"
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.InsertCommand.Parameters.Clear()
        Database.InsertCommand.Parameters.AddWithValue("@teacher_access_code", OnlineAccessCode.ToString)

        Database.DataAdapter.SelectCommand = Database.InsertCommand

        ' Fill adds rows to an existing table, so the old rows are cleared first; otherwise rows
        ' from an earlier access code would stay beside the new ones.
        If Database.DataSet.Tables.Contains("onlineteachertable") Then
            Database.DataSet.Tables("onlineteachertable").Clear()
        End If

        Try
            ' A failed Fill leaves UploadButton in whatever state it already had and exits before
            ' the grid is rebound.
            Database.DataAdapter.Fill(Database.DataSet, "onlineteachertable")
        Catch ex As Exception
            MsgBox("No Questions To Upload or Connect To Internet First!", MsgBoxStyle.Critical, Database.DialogTitle)
            Exit Sub
        End Try
        ' Clearing again leaves the shared command without this query's parameter for its next
        ' caller.
        Database.InsertCommand.Parameters.Clear()
        Me.QuestionsGrid.AutoGenerateColumns = True
        ' The grid is bound to the same DataTable that UploadWorker reads, so the rows shown are
        ' exactly the rows that get uploaded.
        Me.QuestionsGrid.DataSource = Database.DataSet.Tables("onlineteachertable")
        If Database.DataSet.Tables("onlineteachertable").Rows.Count > 0 Then
            Me.UploadButton.Enabled = True
        Else
            Dim res = MsgBox("No Modified Questions or Wrong Access Code Entered", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Database.DialogTitle)
            Me.UploadButton.Enabled = False
        End If

        ' The grid has no blank new-row line, so it shows only rows that came from the online
        ' table.
        Me.QuestionsGrid.AllowUserToAddRows = False

    End Sub

    ''' <summary>
    ''' Treats a successful ping of a fixed public host as being online; any exception, such as a
    ''' failed name lookup, is reported as False.
    ''' </summary>
    Public Function HaveInternetConnection() As Boolean
        Try
            Return My.Computer.Network.Ping("www.google.com")
        Catch
            Return False
        End Try
    End Function

    Private Sub UploadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadButton.Click
        ' The IsBusy guard ignores clicks while an upload is running, since RunWorkerAsync throws
        ' if the worker is already busy.
        If Not UploadWorker.IsBusy Then UploadWorker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so control changes go through Invoke. Inside one transaction it
    ''' deletes the list rows for OnlineAccessCode, inserts each loaded row into
    ''' modified_question_table, then commits. Any failure skips the commit, and the rollback
    ''' happens when Finally closes the connection.
    ''' </summary>
    Private Sub UploadWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UploadWorker.DoWork

        If HaveInternetConnection() = False Then
            MsgBox("Please Connect To Internet First!", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Exit Sub
        Else
            ' The button is disabled before the row check, so it stays off after either outcome of
            ' this run.
            Invoke(Sub() Me.UploadButton.Enabled = False)
            If Database.DataSet.Tables("onlineteachertable").Rows.Count = 0 Then
                Dim res = MsgBox("No Modified Questions, Use 'Load The Modified Questions From Online' Button To Check New Online Modified Questions", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Database.DialogTitle)
                Invoke(Sub() Me.UploadButton.Enabled = False)
                Exit Sub

            End If
        End If

        ' A fresh connection per run avoids reusing a connection that an earlier run left closed.
        ConnectionOnline = New MySqlConnection
        ConnectionOnline.ConnectionString = Database.DefaultTitle
        Dim CommandOnline As New MySqlCommand


        Dim questiontext As String = Nothing
        Dim answer_a As String = Nothing
        Dim answer_b As String = Nothing
        Dim answer_c As String = Nothing
        Dim answer_d As String = Nothing
        Dim answer_e As String = Nothing
        Dim answer_f As String = Nothing
        Dim answer_g As String = Nothing
        Dim answer_h As String = Nothing
        Dim answer_i As String = Nothing
        Dim correct_answer As String = Nothing
        Dim details_note As String = Nothing
        Dim link As String = Nothing
        Dim qtype As String = Nothing
        Dim answerstatus As String = Nothing
        Dim chapter As String = Nothing
        Dim toughness As String = Nothing
        Dim board As String = Nothing
        Dim standard As String = Nothing
        Dim year As String = Nothing
        Dim photoname As String = Nothing
        Dim teacherCode As String = Nothing
        Dim questionid As String = Nothing


        Try
            Try
                ConnectionOnline.Open()
            Catch ex As Exception
                Dim res = MsgBox("Problem Connecting Online Database!", MsgBoxStyle.Exclamation, "Error")
                ' Exit Sub here still runs the outer Finally, which closes the connection that
                ' never opened.
                Exit Sub
            End Try

            Dim OnlineInsertQuestionSQL As String
            Dim i As Integer = 0
            Dim noofrowsaffected As Integer
            ' The list rows are deleted only together with the inserts below.
            Dim UploadTransaction As MySqlTransaction = ConnectionOnline.BeginTransaction()
            CommandOnline.Transaction = UploadTransaction


            ' The DELETE matches on the code entered at load, while each INSERT below uses the
            ' row's own teacher_access_code column. The two agree because the rows were selected
            ' by that same code.
            OnlineInsertQuestionSQL = "DELETE FROM online_modified_questions_list_table WHERE teacher_access_code = @teacher_access_code"
            CommandOnline.Connection = ConnectionOnline
            CommandOnline.CommandText = OnlineInsertQuestionSQL
            CommandOnline.Parameters.AddWithValue("@teacher_access_code", OnlineAccessCode)
            noofrowsaffected = CommandOnline.ExecuteNonQuery()
            CommandOnline.Parameters.Clear()


            ' The loop runs from row 0 to Count - 1 of the loaded table, and it never sees an
            ' empty table because that case exits earlier.
            For i = 0 To Database.DataSet.Tables("onlineteachertable").Rows.Count - 1

                ' ToString turns DBNull cells into empty strings, so a missing column value is
                ' uploaded as "" rather than NULL.
                teacherCode = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("teacher_access_code").ToString
                questionid = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("questionid").ToString
                toughness = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("toughness").ToString
                ' Angle brackets get padded and LF characters become a marker, so "a<b" LF "c"
                ' turns into "a< b [Next Line] c". CR characters are left as they are. Only the
                ' question text, the nine answers and details_note are rewritten this way; all
                ' other fields are copied as they stand.
                questiontext = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("questiontext").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                correct_answer = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("correct_answer").ToString
                answer_a = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("answer_a").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                answer_b = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("answer_b").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                answer_c = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("answer_c").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                answer_d = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("answer_d").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                answer_e = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("answer_e").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                answer_f = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("answer_f").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                answer_g = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("answer_g").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                answer_h = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("answer_h").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                answer_i = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("answer_i").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                chapter = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("chapter").ToString
                board = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("board").ToString
                details_note = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("details_note").ToString.Replace(">", " >").Replace("<", "< ").Replace(Chr(10), " [Next Line] ")
                link = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("link").ToString
                qtype = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("qtype").ToString
                year = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("year").ToString
                photoname = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("photoname").ToString
                standard = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("standard").ToString
                answerstatus = Database.DataSet.Tables("onlineteachertable").Rows(i).Item("answerstatus").ToString


                OnlineInsertQuestionSQL = "INSERT INTO modified_question_table(questionid,questiontext,answer_a,answer_b,answer_c,answer_d,answer_e,answer_f,answer_g,answer_h,answer_i,correct_answer,details_note,link,qtype,answerstatus,chapter,toughness,board,standard,year,photoname,teacher_access_code) " + _
                "VALUES (@questionid,@questiontext,@answer_a,@answer_b,@answer_c,@answer_d,@answer_e,@answer_f,@answer_g,@answer_h,@answer_i,@correct_answer,@details_note,@link,@qtype,@answerstatus,@chapter,@toughness,@board,@standard,@year,@photoname,@teacher_access_code)"


                ' Invoke waits for the UI thread, so the label shows the questionid of the row
                ' about to be inserted before the variable changes.
                Invoke(Sub() Me.UploadStatusLabel.Text = "In Progress Uploading Modified Question No # " & questionid.ToString)

                CommandOnline.Connection = ConnectionOnline
                CommandOnline.CommandText = OnlineInsertQuestionSQL
                ' Parameters build up on the reused command, so the list is cleared before all 23
                ' are bound for this row.
                CommandOnline.Parameters.Clear()
                CommandOnline.Parameters.AddWithValue("@questionid", questionid)
                CommandOnline.Parameters.AddWithValue("@questiontext", questiontext)
                CommandOnline.Parameters.AddWithValue("@answer_a", answer_a)
                CommandOnline.Parameters.AddWithValue("@answer_b", answer_b)
                CommandOnline.Parameters.AddWithValue("@answer_c", answer_c)
                CommandOnline.Parameters.AddWithValue("@answer_d", answer_d)
                CommandOnline.Parameters.AddWithValue("@answer_e", answer_e)
                CommandOnline.Parameters.AddWithValue("@answer_f", answer_f)
                CommandOnline.Parameters.AddWithValue("@answer_g", answer_g)
                CommandOnline.Parameters.AddWithValue("@answer_h", answer_h)
                CommandOnline.Parameters.AddWithValue("@answer_i", answer_i)
                CommandOnline.Parameters.AddWithValue("@correct_answer", correct_answer)
                CommandOnline.Parameters.AddWithValue("@details_note", details_note)
                CommandOnline.Parameters.AddWithValue("@link", link)
                CommandOnline.Parameters.AddWithValue("@qtype", qtype)
                CommandOnline.Parameters.AddWithValue("@answerstatus", answerstatus)
                CommandOnline.Parameters.AddWithValue("@chapter", chapter)
                CommandOnline.Parameters.AddWithValue("@toughness", toughness)
                CommandOnline.Parameters.AddWithValue("@board", board)
                CommandOnline.Parameters.AddWithValue("@standard", standard)
                CommandOnline.Parameters.AddWithValue("@year", year)
                CommandOnline.Parameters.AddWithValue("@photoname", photoname)
                CommandOnline.Parameters.AddWithValue("@teacher_access_code", teacherCode)
                ' Each insert joins the open transaction; none of them becomes permanent until
                ' Commit runs after the last row.
                noofrowsaffected = CommandOnline.ExecuteNonQuery()
                CommandOnline.Parameters.Clear()

            Next
            ' The commit is reached only after every row has been inserted, so the online list is
            ' emptied only when all of its rows were copied.
            UploadTransaction.Commit()

            ' The status label is cleared only after the commit, so it keeps the last question
            ' number shown until every row is saved.
            Invoke(Sub() Me.UploadStatusLabel.Text = "")
            Dim res2 = MsgBox("Modified Questions Uploaded Successfully", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, Database.DialogTitle)

        Catch ex As Exception
            ' Any failure in the DELETE, an INSERT or the commit ends up here with one generic
            ' message. The commit is skipped, so the online tables keep their earlier contents.
            MsgBox("Unknown Error Occured While Uploading Online Modified Questions", MsgBoxStyle.Critical, Database.DialogTitle)
            Invoke(Sub() Me.UploadStatusLabel.Text = "")
            Exit Sub
        Finally
            ' Closing the connection also rolls back the upload's transaction if it was not committed.
            ConnectionOnline.Close()
        End Try


    End Sub

End Class
