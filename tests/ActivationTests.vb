Imports System.IO
Imports Computer_Question_Bank
Imports Computer_Question_Bank.My

''' <summary>Activation from the About tab.</summary>
<TestFixture>
Public Class ActivationTests

    <Test>
    Public Sub ActivationRefusesAWrongKeyAndAShortOneAndLeavesCsRisAsItWas()
        OpenDatabase()
        ' CS.ris in the startup folder is emptied first, so the check at the end proves that
        ' neither refused key wrote anything to it.
        Dim file = System.Windows.Forms.Application.StartupPath & "\CS.ris"
        IO.File.WriteAllText(file, "")
        Database.ErrorTitle = StringTable.ReadString(61408)
        Click(MyProject.Forms.MDIParentFormNew.Activate_RibbonButton)
        Dim form = MyProject.Forms.UpdateTermRegistrationForm
        Assert.That(form.MachineCodeTextBox.Text, Iz.EqualTo(Database.Answer))
        Assert.That(form.MachineCodeTextBox.Text, Does.Contain(":"))
        form.KeyTextBox.Text = "ABCD-EFGH"
        ' The first key has 9 characters and fails the length check; the second has 29, passes
        ' that check and is then refused for this machine instead.
        Assert.That(Answering(Sub() form.ActivateButton.PerformClick()), Iz.EqualTo({"The activation key is too short"}))
        form.KeyTextBox.Text = "ABCD-EFGH-IJKL-MNOP-QRST-UVWX"
        Assert.That(Answering(Sub() form.ActivateButton.PerformClick()), Iz.EqualTo({"This activation key is not valid for this machine"}))
        Assert.That(IO.File.ReadAllText(file), Iz.Empty)
        ' A new SecurityManager is asked after both refusals, so the assertions show that the
        ' application is still unregistered and still expired.
        Dim security As New SecurityManager
        Assert.That(security.IsRegisteredApplication(), Iz.False)
        Assert.That(security.IsApplicationExpired(), Iz.True)
        form.Close()
    End Sub

    <Test>
    Public Sub ActivationIsForTheAdminOnly()
        OpenDatabase()
        Database.ErrorTitle = StringTable.ReadString(66751)
        ' The onForm callback closes any LoginForm that opens during the click, which leaves the
        ' admin-only refusal as the one message expected.
        Dim texts = Answering(Sub() Click(MyProject.Forms.MDIParentFormNew.Activate_RibbonButton), onForm:=
            Sub(f)
                If TypeOf f Is LoginForm Then f.Close()
            End Sub)
        Assert.That(texts, Iz.EqualTo({"Access Denied. Only admin System users are allowed to change the terms and semester records."}))
    End Sub

End Class
