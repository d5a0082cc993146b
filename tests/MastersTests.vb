Imports Computer_Question_Bank

''' <summary>Question count, exam names and SMTP settings.</summary>
<TestFixture>
Public Class MastersTests

    ''' <summary>Shows the form; its Load runs hidden SQL and stops there, which is returned.</summary>
    Private Function ShowStopping(ByVal form As Form) As Exception
        OpenDatabase()
        Dim stopped As Exception = Nothing
        Errors.Clear()
        Answering(Sub()
                      Try
                          form.Show()
                      Catch ex As Exception
                          stopped = ex
                      End Try
                  End Sub)
        Return If(stopped, Errors.FirstOrDefault)
    End Function

    <Test>
    Public Sub QuestionCountStopsAtTheHiddenCountProcedure()
        Sql("delete from UniversityMaster")
        Dim form As New QuestionCountForm
        Assert.That(ShowStopping(form), Iz.Null)
        Assert.That(form.QuestionCountTreeView.Nodes.Count, Iz.EqualTo(0))
        Sql("insert into UniversityMaster values (1, 'Uni', '1', '', '', '1')")
        Sql("delete from Courses")
        Sql("insert into Courses values (1, 'Course', 1)")
        Dim stopped = ShowStopping(New QuestionCountForm)
        Assert.That(stopped, Iz.Not.Null)
        Assert.That(stopped.ToString, Does.Contain("StringTable 27023"))
        Sql("delete from UniversityMaster")
    End Sub

    <Test>
    Public Sub ExamNameCheckAcceptsACleanNameAndRefusesEachForbiddenCharacter()
        Dim form As New ExamNameMasterForm
        ' Listing the exam names runs a hidden procedure.
        Assert.That(ShowStopping(form).ToString, Does.Contain("StringTable 8723"))
        form.BtnNew.PerformClick()
        For Each c In "&=+<>/\%^()#!"
            form._txtExamName.Text = "Exam " & c
            Assert.That(Answering(Sub() form.BtnSave.PerformClick()), Iz.EqualTo({"Exam name cannot contain  & = + < > / \ %   ^ ( ) ! # "}), c)
        Next
        form._txtExamName.Text = "Physics"
        ' A clean name passes the check and goes on to the hidden insert procedure.
        Assert.That(Sub() Answering(Sub() form.BtnSave.PerformClick()), Throws.Exception.Message.Contains("StringTable 8683"))
        form.Close()
    End Sub

    <Test>
    Public Sub SmtpSettingsListAndDeleteWhatIsStored()
        OpenDatabase()
        Sql("delete from SMTPServerSettings")
        Sql("insert into SMTPServerSettings values (1, 'smtp.one', '25', 'me', 'pw', 0, 1, 1, ''), (2, 'smtp.two', '587', 'you', 'pw', 1, 0, 1, '')")
        Dim form As New EmailSMTPSettingForm
        Answering(Sub() form.Show())
        Assert.That(form.SettingsGrid.Rows.Count, Iz.EqualTo(2))
        Dim row = form.SettingsGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("SMTPServer").Value.ToString = "smtp.one").Index
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.SettingsGrid, {New DataGridViewCellEventArgs(0, row)})
        Assert.That(form.PortTextBox.Text, Iz.EqualTo("25"))
        Assert.That(form.DefaultAccountCheckBox.Checked)
        form.DeleteButton.PerformClick()
        Assert.That(form.SettingsGrid.Rows.Count, Iz.EqualTo(1))
        Assert.That(CInt(Scalar("select count(*) from SMTPServerSettings where SMTPServer = 'smtp.two'")), Iz.EqualTo(1))
        form.Close()
    End Sub

End Class
