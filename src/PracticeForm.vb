Imports App

''' <summary>
''' The practice screen: the exam's question screen without its clock, over the questions of the lessons
''' the signed-in user's practice settings choose. Each question shown is recorded as visited, and a
''' checked answer as Right, Wrong or N/A.
''' </summary>
Public Class PracticeForm
    Inherits ExamWizardForm

    Private ReadOnly _questionBank As New QuestionBankCreationClass
    Private _autoCheck As Boolean

    Public Sub New()
        MyBase.New()
        Me.Text = "Practice"
        SubmitButton.Visible = False
        TimeLeftLabel.Visible = False
    End Sub

    ''' <summary>The practice settings of the signed-in user, a default row written first when there is none.</summary>
    Public Shared Function LoadSettings() As DataRow
        Dim settings As New SettingClassForPracticeModule
        settings.selectSettingForPracticeModuleForCurrentUser()
        If Database.DataSet.Tables("AllSetting").Rows.Count = 0 Then
            settings.InsertDefaultSettingForPracticeModule()
            settings.selectSettingForPracticeModuleForCurrentUser()
        End If
        Return Database.DataSet.Tables("AllSetting").Rows(0)
    End Function

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        Dim settings = LoadSettings()
        _autoCheck = Val(settings("AutoCheckCorrectAnswer").ToString) = 1
        _questionBank.propLessionsIDList = settings("LearningLessionsIDList").ToString
        _questionBank.selectMultipleChoiceQuestionsForSpecifiedLessionsIDListAndShowStatusSettings(settings("ShowStatus").ToString)
        If Not Questions.Columns.Contains(gv.multipleChoiceQuestion.studentAnswer) Then
            Questions.Columns.Add(gv.multipleChoiceQuestion.studentAnswer, GetType(System.String))
            Questions.Columns.Add(gv.multipleChoiceQuestion.studentAnswerIndex, GetType(System.String))
        End If
        For Each row As DataRow In Questions.Rows
            row(gv.multipleChoiceQuestion.studentAnswer) = gv.msgNotAnswered
            row(gv.multipleChoiceQuestion.studentAnswerIndex) = gv.msgNot_Selected_Ans
        Next
        MyBase.OnLoad(e)
        CountdownTimer.Stop()
        ExamNameLabel.Text = "Practice"
    End Sub

    ''' <summary>Shows the question and records it as visited; a visit never overwrites an answer.</summary>
    Public Overrides Sub ShowQuestion(ByVal index As Integer)
        MyBase.ShowQuestion(index)
        If Questions.Rows.Count = 0 Then Exit Sub
        Record("")
    End Sub

    Public ReadOnly Property CurrentQuestionID As Integer
        Get
            Return CInt(Questions.Rows(CurrentIndex)(gv.multipleChoiceQuestion.questionID))
        End Get
    End Property

    ''' <summary>Goes to a question by its id; False when it is not among the questions loaded.</summary>
    Public Function ShowQuestionID(ByVal questionID As Integer) As Boolean
        For i = 0 To Questions.Rows.Count - 1
            If CInt(Questions.Rows(i)(gv.multipleChoiceQuestion.questionID)) = questionID Then
                ShowQuestion(i)
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub Record(ByVal status As String)
        _questionBank.propQuestionID = CurrentQuestionID
        _questionBank.propAnswerStatus = status
        _questionBank.InsertNewQuestionAttemptRecord()
    End Sub

    ''' <summary>Says whether the choice is right, with the question's remark, and records Right, Wrong or N/A.</summary>
    Public Sub CheckAnswer()
        If Questions.Rows.Count = 0 Then Exit Sub
        Dim row = Questions.Rows(CurrentIndex)
        Dim status = {"Right", "Wrong", "N/A"}(Mark(row))
        Record(status)
        MsgBox(status & vbLf & vbLf & row("REMARK").ToString, MsgBoxStyle.Information, Database.DialogTitle)
    End Sub

    Private Sub CheckOnChoosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionA.Click, OptionB.Click, OptionC.Click, OptionD.Click
        If _autoCheck Then CheckAnswer()
    End Sub
End Class
