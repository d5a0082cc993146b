' Copies new questions from the local Questions table to the online MySQL table OnlineQuestionsDB.
' LoadQuestions reads the highest QuestionIndex online, or asks for one when that table is empty.
' It then fills the shared Database.DataSet table "NewlyAddedQuestions" with local rows above that
' index that have Flag = 1, and shows them in the grid. UploadButton_Click asks for an index
' limit, stores it in NewRecordBeganAt and starts UploadWorker. The worker inserts the grid rows
' in ascending order up to that limit, then calls LoadQuestions again through Invoke so the grid
' is rebuilt from the new online maximum.
Imports MySql.Data.MySqlClient
Imports App

Public Class UploadNewQuestionOnlineForm
    ''' <summary>
    ''' Replaced with a new connection at the start of both LoadQuestions and DoWork, so each pass
    ''' opens and closes its own connection.
    ''' </summary>
    Private onlineConnection As New MySqlConnection '#### INSTANTIATE NEW CONNECTION #####
    Private sql As String
    ''' <summary>
    ''' Written by UploadButton_Click just before the worker starts, and read by DoWork as the
    ''' highest QuestionIndex to upload.
    ''' </summary>
    Private NewRecordBeganAt As Integer = 0
    Private Sub UploadNewQuestionOnlineForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' DoWork below hands its changes of StatusLabel, UploadButton and the grid to this thread
        ' through Invoke.
        Control.CheckForIllegalCrossThreadCalls = False
        StatusLabel.Text = ""
    End Sub

    Private Sub LoadButton_Click(sender As Object, e As EventArgs) Handles LoadButton.Click
        LoadQuestions()
    End Sub
    Private Sub LoadQuestions()
        Dim LastOnlineQuestionIndex As String = ""
        ' The connection string is read from Database.DefaultTitle.
        onlineConnection = New MySqlConnection With {.ConnectionString = Database.DefaultTitle}
        Dim onlineCommand As New MySqlCommand
        Dim onlineDataAdapter As New MySqlDataAdapter

        If HaveInternetConnection() Then 'IF THERE IS INTERNET CONNECTION SELECT...
            Try
                Try
                    onlineConnection.Open()
                Catch ex As Exception
                    MsgBox("Could not connect to the Internet. Make sure you are connected to the internet or Try again later.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Online Connection Error")
                    Exit Sub
                End Try
                ' Max over an empty table returns DBNull, not a row count, which the next step
                ' maps to "0".
                sql = "Select Max(QuestionIndex) from OnlineQuestionsDB"
                onlineCommand.Connection = onlineConnection
                onlineCommand.CommandText = sql
                Dim lastIndexValue As Object = onlineCommand.ExecuteScalar
                LastOnlineQuestionIndex = If(IsDBNull(lastIndexValue), "0", CStr(lastIndexValue))
                ' A maximum of 0 is taken to mean no questions are online yet. For example, a
                ' maximum of 150 keeps "150", and the grid then lists local rows with
                ' QuestionIndex 151 and above.
                If CDbl(LastOnlineQuestionIndex) = 0 Then '>>>> INDICATES AN EMPTY TABLE
                    LastOnlineQuestionIndex = InputBox("The Questions Online Database is empty!" & vbNewLine & "Please enter a starting question index number >>>>", Database.DialogTitle, "", -1, -1)
                    ' Empty or non-numeric input disables Upload and leaves the grid as it was.
                    ' The numeric check also keeps anything but a number out of the SELECT text
                    ' built below.
                    If LastOnlineQuestionIndex = "" Or Not IsNumeric(LastOnlineQuestionIndex) Then
                        UploadButton.Enabled = False
                        Exit Sub
                    End If
                Else
                    LastOnlineQuestionIndex = CDbl(LastOnlineQuestionIndex)
                End If
            Catch ext As Exception
                MsgBox("There are network errors. Please try again later.", MsgBoxStyle.OkOnly)
                Exit Sub
            Finally
                ' Runs on every exit from the Try, including the Exit Sub paths, so the online
                ' connection is closed before the local query runs.
                onlineConnection.Close()
            End Try
        Else
            MsgBox("This computer is not connected to the internet :(. Please connect to the internet and try this operation again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Database.DialogTitle)
            UploadButton.Enabled = False
            Exit Sub
        End If
        'QUESTIONS EXIST OR THE ENTERED INDEX IS NOT EMPTY & CONTAINS A NUMBER
        'NOW LOAD NEW QUESTIONS TO THE GRID
        Database.InsertCommand.CommandText = "Select * From Questions Where QuestionIndex > " & LastOnlineQuestionIndex.ToString & " AND Flag = 1 order by QuestionIndex Asc"

        ' The shared InsertCommand is reused as the adapter's SelectCommand against the local
        ' Database.Connection.
        Database.InsertCommand.CommandType = CommandType.Text
        Database.InsertCommand.Connection = Database.Connection
        Database.DataAdapter.SelectCommand = Database.InsertCommand
        ' Clearing first keeps a reload from adding to the rows already held from an earlier load.
        If Database.DataSet.Tables.Contains("NewlyAddedQuestions") Then Database.DataSet.Tables("NewlyAddedQuestions").Clear()
        Database.DataAdapter.Fill(Database.DataSet, "NewlyAddedQuestions") '###### FETCH ALL RECORDS FROM LOCAL DB
        Database.InsertCommand.Parameters.Clear()
        QuestionsGrid.AutoGenerateColumns = True
        QuestionsGrid.DataSource = Database.DataSet.Tables("NewlyAddedQuestions")
        ' Upload is enabled only when at least one new row was found.
        If Database.DataSet.Tables("NewlyAddedQuestions").Rows.Count > 0 Then
            UploadButton.Enabled = True
        Else
            MsgBox("There are no new questions recorded lately!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Database.DialogTitle)
            UploadButton.Enabled = False
        End If
        QuestionsGrid.AllowUserToAddRows = False
    End Sub

    Public Function HaveInternetConnection() As Boolean
        Try
            ' Ping returns True when a reply comes back. Any exception, such as a failed name
            ' lookup, counts as no connection.
            Return My.Computer.Network.Ping("www.google.com")
        Catch
            Return False
        End Try
    End Function

    Private Sub UploadButton_Click(sender As Object, e As EventArgs) Handles UploadButton.Click

        'TRY TAKING THE NEW RECORD FIRST INDEX NUMBER
        Try
            ' Assigning the InputBox text to an Integer throws on empty or non-numeric input. The
            ' Catch then resets the limit to 0 and the worker is never started.
            NewRecordBeganAt = InputBox("Please enter a starting question index number >>>>", Database.DialogTitle, "", -1, -1)
            UploadWorker.RunWorkerAsync()
        Catch ex As Exception
            NewRecordBeganAt = 0
        End Try
    End Sub

    Private Sub UploadWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles UploadWorker.DoWork
        ' Connectivity is checked again because time may have passed since the grid was loaded.
        If Not HaveInternetConnection() Then
            MsgBox("This computer is not connected to the internet :(. Please connect to the internet and try this operation again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Database.DialogTitle)
            Exit Sub
        Else
            ' The button is disabled for the whole run, so a second click cannot call
            ' RunWorkerAsync while the worker is busy, which would throw.
            Invoke(Sub() UploadButton.Enabled = False)
            If Database.DataSet.Tables("NewlyAddedQuestions").Rows.Count = 0 Then
                MsgBox("There are no new questions recorded lately!" & vbNewLine & "No questions will be uploaded.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Database.DialogTitle)
                Invoke(Sub() UploadButton.Enabled = False)
                Exit Sub
            End If
        End If
        'UPLOAD NEW QUESTIONS
        onlineConnection = New MySqlConnection With {.ConnectionString = Database.DefaultTitle}
        Dim onlineCommand As New MySqlCommand

        Dim TempRecordIndex As String = Nothing
        Dim TempRecordDescription As String = Nothing
        Dim TempRecordLecDoc As String = Nothing
        Dim tempContext1 As String = Nothing
        Dim TempContext2 As String = Nothing
        Dim tempContext3 As String = Nothing
        Dim tempContext4 As String = Nothing
        Dim tempOption1 As String = Nothing
        Dim tempOption2 As String = Nothing
        Dim tempOption3 As String = Nothing
        Dim tempOption4 As String = Nothing
        Dim tempOption5 As String = Nothing
        Dim tempQuestion As String = Nothing
        Dim tempAnswer As String = Nothing
        Dim recordDate As String = Nothing
        Dim tempSemester As String = Nothing
        Dim defaultRecordType As String = Nothing
        Dim readHits As String = Nothing
        Dim QASolution As String = Nothing
        Dim QASolutionURL As String = Nothing
        Dim tempRecordSource As String = Nothing
        Dim tempImageURL As String = Nothing
        Dim tempQuestionTags As String = Nothing
        Try
            Try
                onlineConnection.Open()
            Catch ex As Exception
                MsgBox("Could not connect to the Internet. Make sure you are connected to the internet or Try again later.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Online Connection Error")
                Exit Sub
            End Try
            ' The rows are in ascending QuestionIndex order from the load query, so the loop can
            ' stop at the first index above the limit.
            For index = 0 To Database.DataSet.Tables("NewlyAddedQuestions").Rows.Count - 1
                TempRecordIndex = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QuestionIndex").ToString
                ' For example, with grid rows 151, 152 and 153 and a limit of 152, rows 151 and
                ' 152 are inserted and the loop ends at 153.
                If TempRecordIndex > NewRecordBeganAt Then
                    Exit For
                End If
                ' Some fields get double quotes changed to single quotes and double spaces
                ' collapsed: the domain name, partitions 1 and 3, options 1 and 3, and
                ' QuizContext. A single Replace pass turns four spaces into two.
                TempRecordDescription = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QuestionDomainName").ToString.Replace("""", "'").Replace("  ", " ")
                TempRecordLecDoc = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("LectureDocument").ToString
                tempContext1 = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QuestionDomainPartition1").ToString.Replace("""", "'").Replace("  ", " ")
                TempContext2 = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QuestionDomainPartition2").ToString
                tempContext3 = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QuestionDomainPartition3").ToString.Replace("""", "'").Replace("  ", " ")
                tempContext4 = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QuestionDomainPartition4").ToString
                tempOption1 = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("Option1").ToString.Replace("""", "'").Replace("  ", " ")
                tempOption2 = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("Option2").ToString
                tempOption3 = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("Option3").ToString.Replace("""", "'").Replace("  ", " ")
                tempOption4 = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("Option4").ToString
                tempOption5 = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("Option5").ToString
                tempQuestion = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QuizContext").ToString.Replace("""", "'").Replace("  ", " ")
                tempAnswer = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QuizAnswer").ToString
                recordDate = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("RecordedDate").ToString
                tempSemester = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("RecordSemesterString").ToString
                defaultRecordType = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("DefaultRecordType").ToString
                readHits = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("ReadHits").ToString
                QASolution = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QASolution").ToString
                QASolutionURL = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QASolutionURL").ToString
                tempRecordSource = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("RecordSource").ToString
                tempImageURL = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QuestionImageURL").ToString
                tempQuestionTags = Database.DataSet.Tables("NewlyAddedQuestions").Rows(index)("QuestionTags").ToString

                ' The INSERT gives no column list, so the 23 placeholders must follow
                ' OnlineQuestionsDB's column order. The values array below must keep that same
                ' order.
                Dim insertQuestionToOnlineDBQuery = "INSERT INTO OnlineQuestionsDB VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, " & _
                "@p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22)"

                ' The status shows the index about to be inserted, before the insert runs.
                Invoke(Sub() StatusLabel.Text = "So Far, So Good Uploaded :D ->> " & TempRecordIndex.ToString)

                onlineCommand.Connection = onlineConnection
                onlineCommand.CommandText = insertQuestionToOnlineDBQuery
                ' The same command object is reused for every row, so the previous row's
                ' parameters are removed before the new ones are added.
                onlineCommand.Parameters.Clear()
                Dim values As String() = {TempRecordIndex, TempRecordDescription, TempRecordLecDoc, _
                    tempContext1, TempContext2, tempContext3, tempContext4, _
                    tempOption1, tempOption2, tempOption3, tempOption4, tempOption5, _
                    tempQuestion, tempAnswer, recordDate, tempSemester, defaultRecordType, _
                    readHits, QASolution, QASolutionURL, tempRecordSource, tempImageURL, _
                    tempQuestionTags}
                ' Placeholder @pN takes values(N), which ties each placeholder to its position in
                ' the array.
                For p = 0 To values.Length - 1
                    onlineCommand.Parameters.AddWithValue("@p" & p.ToString, values(p))
                Next
                Dim result = onlineCommand.ExecuteNonQuery
            Next
            onlineConnection.Close()
            Invoke(Sub() StatusLabel.Text = "")
            MsgBox("New Records Succesfully Uploaded!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, Database.DialogTitle)
            ' Reloading re-reads the online maximum, so the rows just uploaded drop out of the
            ' grid, and Upload is enabled only if newer rows remain.
            Invoke(Sub() LoadQuestions())
        Catch ext As Exception
            ' Rows inserted before the failing one stay in the online table, since each insert
            ' runs as its own statement.
            onlineConnection.Close()
            MsgBox("Records Upload Not Complete Successfully. Internal Network Error. Please Try again.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Database.DialogTitle)
            Invoke(Sub() StatusLabel.Text = "")
            Exit Sub
        End Try

    End Sub
End Class
