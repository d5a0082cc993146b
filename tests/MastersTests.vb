Imports Computer_Question_Bank

''' <summary>Question count, exam names and SMTP settings.</summary>
<TestFixture>
Public Class MastersTests

    ''' <summary>Shows the form; its Load runs hidden SQL and stops there, which is returned.</summary>
    Private Function ShowStopping(ByVal form As Form) As Exception
        ' Errors is cleared before the form is shown, so the fallback in the Return can only pick
        ' up an error recorded while this form loads.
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
        ' A thrown exception wins; otherwise the first recorded error is returned, and Nothing
        ' when neither happened, which is what the empty UniversityMaster case expects.
        Return If(stopped, Errors.FirstOrDefault)
    End Function

    <Test>
    Public Sub QuestionCountStopsAtTheHiddenCountProcedure()
        ' With no university the form loads without stopping and its tree stays empty; only once a
        ' university and a course exist does loading reach the point where it stops.
        Sql("delete from UniversityMaster")
        Dim form As New QuestionCountForm
        Assert.That(ShowStopping(form), Iz.Null)
        Assert.That(form.QuestionCountTreeView.Nodes.Count, Iz.EqualTo(0))
        Sql("insert into UniversityMaster values (1, 'Uni', '1', '', '', '1')")
        Sql("delete from Courses")
        Sql("insert into Courses values (1, 'Course', 1)")
        ' A new form is used because the first instance has already been shown.
        Dim stopped = ShowStopping(New QuestionCountForm)
        Assert.That(stopped, Iz.Not.Null)
        Assert.That(stopped.ToString, Does.Contain("StringTable 27023"))
        ' The university row is removed again so that later tests start without it.
        Sql("delete from UniversityMaster")
    End Sub

    <Test>
    Public Sub ExamNameCheckAcceptsACleanNameAndRefusesEachForbiddenCharacter()
        Dim form As New ExamNameMasterForm
        ' Listing the exam names runs a hidden procedure.
        Assert.That(ShowStopping(form).ToString, Does.Contain("StringTable 8723"))
        form.BtnNew.PerformClick()
        ' Each of the 13 characters is tried alone after "Exam ", and the character is passed as
        ' the assertion message so that a failure names the one that got through.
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
    Public Sub SmtpSettingsAddEditAndDeleteAndRefuseAnotherAccountsServerAndUserName()
        OpenDatabase()
        Sql("delete from SMTPServerSettings")
        Dim form As New EmailSMTPSettingForm
        Answering(Sub() form.Show())
        ' save fills server, port and user, always with the password "pw", and returns the
        ' messages that Save shows.
        Dim save = Function(server As String, port As String, user As String)
                       form.ServerTextBox.Text = server
                       form.PortTextBox.Text = port
                       form.UserNameTextBox.Text = user
                       form.PasswordTextBox.Text = "pw"
                       Return Answering(Sub() form.SaveButton.PerformClick())
                   End Function
        ' pick finds the grid row by its SMTPServer text (First throws if none matches) and raises
        ' the protected OnCellClick through reflection, as a click on that row's first cell would.
        Dim pick = Sub(server As String)
                       Dim row = form.SettingsGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("SMTPServer").Value.ToString = server).Index
                       GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.SettingsGrid, {New DataGridViewCellEventArgs(0, row)})
                   End Sub
        Dim refused = {"This SMTP server and user name are already saved"}
        form.DefaultAccountCheckBox.Checked = True
        Assert.That(save("smtp.one", "25", "me"), Iz.Empty)
        Assert.That(save("smtp.two", "587", "you"), Iz.Empty)
        ' The same server and user with another port is refused while nothing is picked, so the
        ' grid still holds two rows.
        Assert.That(save("smtp.one", "465", "me"), Iz.EqualTo(refused))
        Assert.That(form.SettingsGrid.Rows.Count, Iz.EqualTo(2))
        pick("smtp.two")
        ' With smtp.two picked, saving its own server and user is an edit rather than a duplicate,
        ' and its port becomes 2525.
        Assert.That(save("smtp.two", "2525", "you"), Iz.Empty)
        Assert.That(Scalar("select SMTPPort from SMTPServerSettings where SMTPServer = 'smtp.two'"), Iz.EqualTo("2525"))
        pick("smtp.two")
        ' With smtp.two picked, taking the server and user of the smtp.one row is refused, and
        ' smtp.one still has exactly one row.
        Assert.That(save("smtp.one", "2525", "me"), Iz.EqualTo(refused))
        Assert.That(CInt(Scalar("select count(*) from SMTPServerSettings where SMTPServer = 'smtp.one'")), Iz.EqualTo(1))
        pick("smtp.one")
        Assert.That(form.PortTextBox.Text, Iz.EqualTo("25"))
        ' The default tick set before the first save comes back when that row is picked.
        Assert.That(form.DefaultAccountCheckBox.Checked)
        form.DeleteButton.PerformClick()
        ' Delete removes only the picked smtp.one row and leaves smtp.two.
        Assert.That(form.SettingsGrid.Rows.Count, Iz.EqualTo(1))
        Assert.That(CInt(Scalar("select count(*) from SMTPServerSettings where SMTPServer = 'smtp.two'")), Iz.EqualTo(1))
        form.Close()
    End Sub

End Class
