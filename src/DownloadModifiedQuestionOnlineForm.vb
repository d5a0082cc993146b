''' <summary>
''' Check online for changed questions: fetches the online server's versions of the questions the local
''' Questions table holds and updates them there.
''' </summary>
Public Class DownloadModifiedQuestionOnlineForm
    Inherits DownloadNewQuestionOnlineForm

    Public Sub New()
        MyBase.New()
        ChangedQuestions = True
        Me.Text = "Changed questions online"
        DownloadButton.Text = "Check online for changed questions"
    End Sub
End Class
