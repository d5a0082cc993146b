Imports Computer_Question_Bank
Imports Computer_Question_Bank.My

''' <summary>Online upload: the two upload screens open from their ribbon items (nothing is sent).</summary>
<TestFixture>
Public Class OnlineTests

    <Test>
    Public Sub EachUploadItemOpensItsForm()
        OpenDatabase()
        Dim main = MyProject.Forms.MDIParentFormNew
        Click(main.OnlineUploadNewQuestionsRibbonButton)
        Click(main.OnlineUploadModifiedQuestionsRibbonButton)
        For Each form As Form In {MyProject.Forms.UploadNewQuestionOnlineForm, MyProject.Forms.UploadModifiedQuestionOnlineForm}
            Assert.That(form.Visible And form.MdiParent Is main, form.Name)
            form.Close()
        Next
    End Sub

End Class
