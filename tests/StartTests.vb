Imports System.IO
Imports Computer_Question_Bank

''' <summary>The start: licence check, main window and its ribbon, the database through the stand-in.</summary>
<TestFixture>
Public Class StartTests

    <Test>
    Public Sub MainWindowBuildsEveryRibbonItemInItsTab()
        Dim main As New MDIParentFormNew
        Assert.That(main.IsMdiContainer)
        ' Every item of MDIParentFormNew.vb is created and placed under its tab on the ribbon.
        Dim declared = File.ReadAllLines(Path.Combine(SourceFolder(), "MDIParentFormNew.vb")) _
            .Where(Function(l) l.Trim.StartsWith("Friend WithEvents") AndAlso l.Contains("C1Ribbon.Ribbon")) _
            .Select(Function(l) l.Trim.Split(" "c)(2)).ToList()
        Assert.That(declared.Count, Iz.EqualTo(90))
        For Each name In declared
            Dim item = GetType(MDIParentFormNew).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main)
            Assert.That(item, Iz.Not.Null, name)
            If TypeOf item Is Control AndAlso Not TypeOf item Is C1.Win.C1Ribbon.RibbonTab Then
                Dim c As Control = item
                While c.Parent IsNot Nothing AndAlso Not TypeOf c Is C1.Win.C1Ribbon.RibbonTab
                    c = c.Parent
                End While
                Assert.That(c, Iz.InstanceOf(Of C1.Win.C1Ribbon.RibbonTab), name)
                Assert.That(main.C1Ribbon1.Tabs.Contains(c) OrElse c Is main.RibbonApplicationMenu1, name)
            End If
        Next
        Assert.That(main.C1Ribbon1.Tabs.Count, Iz.EqualTo(6))
        Assert.That(main.StartExam.Text, Iz.Not.Empty)
    End Sub

    Friend Shared Function SourceFolder() As String
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(dir, "src"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return Path.Combine(dir, "src")
    End Function

    <Test>
    Public Sub ConnectionRunsAProgramQueryWithPositionalParameters()
        Sql("delete from tblUserMaster where UserName like 'start-%'")
        Dim users As New UserMasterClass With {.propUserName = "start-user", .propPassword = "pw1"}
        Assert.That(users.InsertNewUser(), Iz.True)
        Dim again As New UserMasterClass With {.propUserName = "start-user", .propPassword = "other"}
        Assert.That(again.InsertNewUser(), Iz.False)
        Assert.That(CInt(Scalar("select count(*) from tblUserMaster where UserName = 'start-user' and Password = 'pw1'")), Iz.EqualTo(1))
    End Sub

    <Test>
    Public Sub LicenceCheckRefusesAnEmptyFileAndAWrongKey()
        Dim file = Application.StartupPath & "\CS.ris"
        IO.File.Delete(file)
        Dim security As New SecurityManager
        Assert.That(security.IsRegisteredApplication(), Iz.False)
        Assert.That(IO.File.Exists(file))
        Assert.That(security.IsApplicationExpired(), Iz.True)
        IO.File.WriteAllText(file, "ABCD-EFGH-IJKL-MNOP-QRST-UVWX" & Environment.NewLine)
        Assert.That(security.IsRegisteredApplication(), Iz.False)
        Assert.That(security.IsApplicationExpired(), Iz.True)
        IO.File.Delete(file)
    End Sub

End Class
