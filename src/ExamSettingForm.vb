' Lets the user pick lessons of subject 1, an exam length and a question count, then draws a
' random exam and opens the exam wizard. Load fills the lesson grid with each lesson's question
' count, ticks every lesson, fills the time list and names the exam from its creation time. Start
' checks the input and loads the chosen lessons' multiple-choice questions into the shared
' Database.DataSet. It then picks distinct random rows, reloads only those questions and adds
' answer columns set to not-answered. Finally it stores the exam's name, time and question IDs on
' Database before closing and showing ExamWizardForm.
Imports App

Public Class ExamSettingForm

    Dim objLesson As New LessonMasterClass
    Dim LessonQuestionStore As New QuestionBankCreationClass
    ''' <summary>
    ''' Comma-joined lesson IDs of the ticked rows, rebuilt on every Start click and read again
    ''' later in that same click.
    ''' </summary>
    Dim lessonIDList As String = Nothing

    Private Sub ExamSettingForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        fillLessonsGridView()
        chkSelectAllLessons.Checked = True
        ' Mono loads the dialog again each time it is shown, the box still ticked: no change, so no event.
        chkSelectAllLessons_CheckStateChanged(chkSelectAllLessons, EventArgs.Empty)
        fillComboBoxExamTime()
        ' A new creation time is stamped on every load, so the default name changes each time the
        ' form opens.
        Database.ExamCreatedAt = Now()
        ' The spaces in the timestamp text become underscores, so a time such as "1/2/2024 10:00"
        ' yields "Exam 1/2/2024_10:00".
        txtExamName.Text = "Exam " + Database.ExamCreatedAt.ToString().Replace(" ", "_")
        txtMaximumQuestions.Text = "2"
    End Sub

    Private Sub fillComboBoxExamTime()
        Dim dtValues As New ArrayList
        dtValues.Add((New cValue("30 Minutes", "30")))
        dtValues.Add((New cValue("45 Minutes", "45")))
        dtValues.Add((New cValue("1 Hour", "60")))
        dtValues.Add((New cValue("1.5 Hours", "90")))
        dtValues.Add((New cValue("2 Hours", "120")))
        dtValues.Add((New cValue("2.5 Hours", "150")))
        dtValues.Add((New cValue("3 Hours", "180")))
        dtValues.Add((New cValue("3.5 Hours", "210")))
        dtValues.Add((New cValue("4 Hours", "240")))
        dtValues.Add((New cValue("4.5 Hours", "270")))
        dtValues.Add((New cValue("5 Hours", "300")))
        dtValues.Add((New cValue("5.5 Hours", "330")))
        dtValues.Add((New cValue("6 Hours", "360")))
        ' ValueMember is ShortName, so SelectedValue is the minute count as a string, such as
        ' "150".
        cboExamTime.DataSource = dtValues
        cboExamTime.DisplayMember = "DisplayName"
        cboExamTime.ValueMember = "ShortName"
        ' Index 5 is the sixth entry, "2.5 Hours" (150 minutes).
        cboExamTime.SelectedIndex = 5

    End Sub

    Private Sub fillLessonsGridView()
        ' The loop below reads the lesson table right after this call, so the subject must be set
        ' and the select must run first.
        objLesson.propSubjectID = 1
        objLesson.selectLessonsOfTheSubject()
        Dim intLessonsCount As Integer = 0
        DGLessonNamesList.Rows.Clear()
        Me.DGLessonNamesList.AllowUserToAddRows = True
        ' Grid row i is added for lesson-table row i, so the grid and the table stay aligned by
        ' index.
        For intLessonsCount = 0 To Database.DataSet.Tables(gv.lesson.tableName).Rows.Count - 1
            Me.DGLessonNamesList.Rows.Add()
            Me.DGLessonNamesList.Item("colSelect", intLessonsCount).Value = False
            Me.DGLessonNamesList.Item("LessonID", intLessonsCount).Value = Database.DataSet.Tables(gv.lesson.tableName).Rows(intLessonsCount)("LessonID").ToString.Trim
            Me.DGLessonNamesList.Item("LessonName", intLessonsCount).Value = Database.DataSet.Tables(gv.lesson.tableName).Rows(intLessonsCount)("LessonName").ToString().Trim()
            ' The lesson ID must be set before CountQuestionsForLessonID, so that the count on
            ' this row belongs to this row's lesson.
            objLesson.propLessonID = Database.DataSet.Tables(gv.lesson.tableName).Rows(intLessonsCount)("LessonID").ToString.Trim

            Me.DGLessonNamesList.Item("TotalQuestions", intLessonsCount).Value = objLesson.CountQuestionsForLessonID().ToString()
        Next
        Me.DGLessonNamesList.AllowUserToAddRows = False
    End Sub

    ''' <summary>
    ''' Sets colSelect on every grid row to match the box; Load also calls this directly.
    ''' </summary>
    Private Sub chkSelectAllLessons_CheckStateChanged(sender As Object, e As EventArgs) Handles chkSelectAllLessons.CheckedChanged
        Dim rowCount As Integer
        If chkSelectAllLessons.Checked = True Then
            For rowCount = 0 To DGLessonNamesList.RowCount - 1
                Me.DGLessonNamesList.Item("colSelect", rowCount).Value = True
            Next
        Else
            For rowCount = 0 To DGLessonNamesList.RowCount - 1
                Me.DGLessonNamesList.Item("colSelect", rowCount).Value = False
            Next
        End If
    End Sub
    Private Sub ExamsList_CheckStateChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub txtMaximumQuestions_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMaximumQuestions.KeyDown
        If e.KeyCode = Keys.Enter Then
            BtnStartExamNow.PerformClick()
        End If
    End Sub

    Private Sub txtMaximumQuestions_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMaximumQuestions.KeyPress
        ' And binds tighter than Or, so digits pass, Chr(8) (backspace) passes, and every other
        ' key is swallowed.
        If (e.KeyChar >= "0") And (e.KeyChar <= "9") Or e.KeyChar = (Chr(8)) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub BtnStartExamNow_Click(sender As Object, e As EventArgs) Handles BtnStartExamNow.Click
        Dim txtMaximumQuestionsValue As Integer
        ' An empty box counts as 0; any other text is converted to Integer implicitly.
        If txtMaximumQuestions.Text.Trim().Length = 0 Then
            txtMaximumQuestionsValue = 0
        Else
            txtMaximumQuestionsValue = txtMaximumQuestions.Text
        End If
        lessonIDList = ""
        Dim totalQuestions As Integer = 0
        For intIndex As Integer = 0 To DGLessonNamesList.RowCount - 1
            If CBool(DGLessonNamesList.Item("colSelect", intIndex).Value) Then
                lessonIDList = lessonIDList + "," + DGLessonNamesList.Item("LessonID", intIndex).Value.ToString()
                totalQuestions = totalQuestions + DGLessonNamesList.Item("TotalQuestions", intIndex).Value.ToString()
            End If
        Next
        If lessonIDList.Trim().Length > 0 Then
            ' For ",3,7" (length 4), Right keeps the last 3 characters, giving "3,7".
            lessonIDList = Microsoft.VisualBasic.Right(lessonIDList.Trim, lessonIDList.Length - 1)
            LessonQuestionStore.propLessionsIDList = lessonIDList
            LessonQuestionStore.selectMultipleChoiceQuestionsForSpecifiedLessionsIDList()
            totalQuestions = Database.DataSet.Tables(gv.multipleChoiceQuestion.tableName).Rows.Count
        End If
        ' Only the first failing check shows a message and takes focus; the exam starts only when
        ' every check passes.
        If Me.txtExamName.Text.Trim().Length = 0 Then
            Dim msgResponse = MsgBox("Please Enter Exam Name", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Me.txtExamName.Focus()
        ElseIf lessonIDList.Trim().Length = 0 Then
            Dim msgResponse = MsgBox("Please select at least one lesson to give the test.", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Me.DGLessonNamesList.Focus()
        ElseIf Me.cboExamTime.SelectedIndex < 0 Then
            Dim msgResponse = MsgBox("Please Select Exam Time", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Me.cboExamTime.Focus()
        ElseIf Me.txtMaximumQuestions.Text.Trim().Length = 0 Then
            Dim msgResponse = MsgBox("Please Enter the Number of Questions", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Me.txtMaximumQuestions.Focus()
        ElseIf txtMaximumQuestionsValue <= 0 Then
            Dim msgResponse = MsgBox("Please Enter No of Questions Greater than Zero", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Me.txtMaximumQuestions.Focus()
        ElseIf txtMaximumQuestionsValue > totalQuestions Then
            Dim msgResponse = MsgBox("You Enter the Maximum Questions " + totalQuestions.ToString() + ", It's Exceeding the Total Questions in the Selected Lessons", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Me.txtMaximumQuestions.Focus()
        ElseIf txtMaximumQuestionsValue > 200 Then
            Dim msgResponse = MsgBox("Sorry, You cannot create more than 200 Questions for a test", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Me.txtMaximumQuestions.Focus()
        Else
            Database.ExamTimeMinutes = Me.cboExamTime.SelectedValue
            Dim rnd As New Random 'This is used for the generating the random question
            Database.ExamQuestionIDList = ""
            Dim strNo As String = ""
            Dim objList As New List(Of Int32)

            Do
                ' Next(0, total) returns a row index from 0 to total-1. With total 5 and 2 wanted,
                ' draws 3, 3, 0 keep indexes 3 and 0. Validation keeps the wanted count at or
                ' below total, so the loop ends.
                Dim i As Int32 = rnd.Next(0, totalQuestions)
                If Not objList.Contains(i) Then
                    objList.Add(i)
                    Database.ExamQuestionIDList = (Database.ExamQuestionIDList) + "," & Database.DataSet.Tables(gv.multipleChoiceQuestion.tableName).Rows(i)(gv.multipleChoiceQuestion.questionID)
                End If
            Loop Until (objList.Count = txtMaximumQuestionsValue)
            ' Validation has already required a lesson, so this always strips the leading comma
            ' from the question ID list.
            If lessonIDList.Trim.Length() > 0 Then
                Database.ExamQuestionIDList = Microsoft.VisualBasic.Right(Database.ExamQuestionIDList.Trim, Database.ExamQuestionIDList.Length - 1)
            End If

            LessonQuestionStore.propQuestionsIDList = Database.ExamQuestionIDList
            ' This reloads the question table with only the drawn questions, so the rows below are
            ' the exam's questions.
            LessonQuestionStore.selectMultipleChoiceQuestionsForSpecifiedQuestionsIDList()
            Dim ansCol As DataColumn
            Dim ansIndexCol As DataColumn
            ' Columns.Add throws when a column of that name already exists; the empty Catch lets
            ' setup carry on to the reset loop.
            Try
                ansCol = Database.DataSet.Tables(gv.multipleChoiceQuestion.tableName).Columns.Add(gv.multipleChoiceQuestion.studentAnswer, GetType(System.String))
                ansIndexCol = Database.DataSet.Tables(gv.multipleChoiceQuestion.tableName).Columns.Add(gv.multipleChoiceQuestion.studentAnswerIndex, GetType(System.String))
            Catch ex As Exception

            End Try

            ' Every exam question starts as not answered, with no option selected.
            For intQuestions As Integer = 0 To Database.DataSet.Tables(gv.multipleChoiceQuestion.tableName).Rows.Count - 1
                Database.DataSet.Tables(gv.multipleChoiceQuestion.tableName).Rows(intQuestions)(gv.multipleChoiceQuestion.studentAnswer) = gv.msgNotAnswered
                Database.DataSet.Tables(gv.multipleChoiceQuestion.tableName).Rows(intQuestions)(gv.multipleChoiceQuestion.studentAnswerIndex) = gv.msgNot_Selected_Ans
            Next
            Database.ExamName = txtExamName.Text.ToString().Trim()


            ' The practice tab stays disabled on the MDI parent while the wizard runs as that
            ' parent's child.
            My.Forms.MDIParentFormNew.PracticeTab.Enabled = False
            Me.Close()

            My.Forms.ExamWizardForm.MdiParent = My.Forms.MDIParentFormNew
            My.Forms.ExamWizardForm.Show()
        End If
    End Sub
End Class
