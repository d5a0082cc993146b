Imports App

''' <summary>
''' The exam screen: shows the questions ExamSettingForm drew, one at a time, records the student's
''' choice in the shared table, counts the minutes down, and scores and saves the exam on submit.
''' </summary>
Public Class ExamWizardForm
    Inherits System.Windows.Forms.Form

    Private Shared ReadOnly Letters As String() = {"A", "B", "C", "D"}
    Private _index As Integer
    Private _secondsLeft As Integer
    Private _startedAt As Date
    Friend WithEvents ExamNameLabel As New Label With {.Location = New Point(12, 10), .AutoSize = True, .Font = New Font("Verdana", 12.0!, FontStyle.Bold)}
    Friend WithEvents TimeLeftLabel As New Label With {.Location = New Point(500, 10), .AutoSize = True, .Font = New Font("Verdana", 12.0!, FontStyle.Bold)}
    Friend WithEvents QuestionNumberLabel As New Label With {.Location = New Point(12, 45), .AutoSize = True}
    Friend WithEvents QuestionTextBox As New TextBox With {.Location = New Point(12, 70), .Size = New Size(660, 90), .Multiline = True, .ReadOnly = True}
    Friend WithEvents OptionA As New RadioButton With {.Location = New Point(12, 170), .Size = New Size(660, 30)}
    Friend WithEvents OptionB As New RadioButton With {.Location = New Point(12, 205), .Size = New Size(660, 30)}
    Friend WithEvents OptionC As New RadioButton With {.Location = New Point(12, 240), .Size = New Size(660, 30)}
    Friend WithEvents OptionD As New RadioButton With {.Location = New Point(12, 275), .Size = New Size(660, 30)}
    Friend WithEvents SubmitButton As New Button With {.Location = New Point(12, 320), .Size = New Size(150, 30), .Text = "Submit exam"}
    Friend WithEvents CountdownTimer As New Timer With {.Interval = 1000}

    Public Sub New()
        Me.Text = "Exam"
        Me.ClientSize = New Size(690, 365)
        Me.Controls.AddRange({ExamNameLabel, TimeLeftLabel, QuestionNumberLabel, QuestionTextBox, OptionA, OptionB, OptionC, OptionD, SubmitButton})
    End Sub

    Protected ReadOnly Property Questions As DataTable
        Get
            Return Database.DataSet.Tables(gv.multipleChoiceQuestion.tableName)
        End Get
    End Property

    Private ReadOnly Property Options As RadioButton()
        Get
            Return {OptionA, OptionB, OptionC, OptionD}
        End Get
    End Property

    Private Sub ExamWizardForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ExamNameLabel.Text = Database.ExamName
        _startedAt = Now
        _secondsLeft = Database.ExamTimeMinutes * 60
        ShowTimeLeft()
        CountdownTimer.Start()
        ShowQuestion(0)
    End Sub

    ''' <summary>Shows question number index + 1 with its options and the choice already made.</summary>
    Public Overridable Sub ShowQuestion(ByVal index As Integer)
        If Questions.Rows.Count = 0 Then Exit Sub
        _index = Math.Max(0, Math.Min(index, Questions.Rows.Count - 1))
        Dim row = Questions.Rows(_index)
        QuestionNumberLabel.Text = "Question " & (_index + 1) & " of " & Questions.Rows.Count
        QuestionTextBox.Text = row("QUESTION").ToString
        Dim chosen = CInt(row(gv.multipleChoiceQuestion.studentAnswerIndex))
        For i = 0 To 3
            Options(i).Text = Letters(i) & ")  " & row("ANSWER" & Letters(i)).ToString
            Options(i).Checked = (i = chosen)
        Next
    End Sub

    Public Sub MoveFirst()
        ShowQuestion(0)
    End Sub

    Public Sub MovePrevious()
        ShowQuestion(_index - 1)
    End Sub

    Public Sub MoveNext()
        ShowQuestion(_index + 1)
    End Sub

    Public Sub MoveLast()
        ShowQuestion(Questions.Rows.Count - 1)
    End Sub

    ''' <summary>Goes to the question number typed; anything else is left alone.</summary>
    Public Sub GoToQuestion(ByVal number As String)
        If IsNumeric(number) Then ShowQuestion(CInt(number) - 1)
    End Sub

    Public ReadOnly Property CurrentIndex As Integer
        Get
            Return _index
        End Get
    End Property

    Private Sub OptionChosen(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionA.Click, OptionB.Click, OptionC.Click, OptionD.Click
        Dim i = Array.IndexOf(Options, sender)
        Questions.Rows(_index)(gv.multipleChoiceQuestion.studentAnswer) = Letters(i)
        Questions.Rows(_index)(gv.multipleChoiceQuestion.studentAnswerIndex) = i.ToString
    End Sub

    Private Sub CountdownTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CountdownTimer.Tick
        _secondsLeft -= 1
        ShowTimeLeft()
        If _secondsLeft <= 0 Then Submit()
    End Sub

    Private Sub ShowTimeLeft()
        TimeLeftLabel.Text = "Time left " & (Math.Max(_secondsLeft, 0) \ 60) & ":" & (Math.Max(_secondsLeft, 0) Mod 60).ToString("00")
    End Sub

    ''' <summary>0 when the question's answer is right, 1 when wrong, 2 when not answered: the answer is compared with the question's correct answer (A to D).</summary>
    Protected Shared Function Mark(ByVal row As DataRow) As Integer
        Dim answer = row(gv.multipleChoiceQuestion.studentAnswer).ToString
        If answer = gv.msgNotAnswered Then Return 2
        Return If(String.Equals(answer, row("CORRECTANSWER").ToString.Trim, StringComparison.OrdinalIgnoreCase), 0, 1)
    End Function

    ''' <summary>Right, wrong and not answered.</summary>
    Public Function Score() As Integer()
        Dim counts(2) As Integer
        For Each row As DataRow In Questions.Rows
            counts(Mark(row)) += 1
        Next
        Return counts
    End Function

    Private Sub SubmitButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubmitButton.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Closing the window with its close box ends the exam as Submit does for the Practice tab and the clock;
    ''' the clock runs only while an exam is open (Submit and the practice screen stop it).
    ''' </summary>
    Private Sub ExamWizardForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Not CountdownTimer.Enabled Then Exit Sub
        CountdownTimer.Stop()
        My.Forms.MDIParentFormNew.PracticeTab.Enabled = True
    End Sub

    ''' <summary>Ends the exam: shows the score, gives back what the set-up disabled, and saves the attempt.</summary>
    Public Sub Submit()
        CountdownTimer.Stop()
        Dim counts = Score()
        MsgBox("Right: " & counts(0) & "   Wrong: " & counts(1) & "   Not answered: " & counts(2), MsgBoxStyle.Information, Database.ExamName)
        My.Forms.MDIParentFormNew.PracticeTab.Enabled = True
        Me.Close()
        Dim result As New ReViewExamResultClass
        result.propExamUserID = Database.CurrentUserID
        result.propExamName = Database.ExamName
        result.propExamTimeDurationMinutes = Database.ExamTimeMinutes
        result.propExamQuestionsIDList = String.Join(",", Questions.Rows.Cast(Of DataRow).Select(Function(r) r(gv.multipleChoiceQuestion.questionID).ToString))
        result.propExamAnswersList = String.Join(",", Questions.Rows.Cast(Of DataRow).Select(Function(r) r(gv.multipleChoiceQuestion.studentAnswerIndex).ToString))
        result.propExamDateTime = _startedAt
        result.propTotalQuestions = Questions.Rows.Count
        result.propRightAnsweredQuestions = counts(0)
        result.propWrongAnsweredQuestions = counts(1)
        result.propNotAnsweredQuestions = counts(2)
        result.InsertNewExamDetails()
    End Sub
End Class
