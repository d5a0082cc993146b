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
        ' Adding or removing a ribbon item in the designer changes this count.
        Assert.That(declared.Count, Iz.EqualTo(90))
        For Each name In declared
            ' VB exposes WithEvents fields as non-public instance properties, so reflection reads
            ' each item through GetProperty.
            Dim item = GetType(MDIParentFormNew).GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main)
            Assert.That(item, Iz.Not.Null, name)
            ' A control item walks up its parents to the nearest tab. If none is found, the walk
            ' ends at the top control and the next assertion fails.
            If TypeOf item Is Control AndAlso Not TypeOf item Is C1.Win.C1Ribbon.RibbonTab Then
                Dim c As Control = item
                While c.Parent IsNot Nothing AndAlso Not TypeOf c Is C1.Win.C1Ribbon.RibbonTab
                    c = c.Parent
                End While
                Assert.That(c, Iz.InstanceOf(Of C1.Win.C1Ribbon.RibbonTab), name)
                ' The tab reached must be one of the ribbon's tabs or the application menu.
                Assert.That(main.C1Ribbon1.Tabs.Contains(c) OrElse c Is main.RibbonApplicationMenu1, name)
            End If
        Next
        Assert.That(main.C1Ribbon1.Tabs.Count, Iz.EqualTo(6))
        Assert.That(main.StartExam.Text, Iz.Not.Empty)
    End Sub

    <Test>
    Public Sub AtTheStartingSizeEveryPracticeItemCanBeScrolledIntoViewAndClicked()
        OpenDatabase()
        Dim main = Computer_Question_Bank.My.MyProject.Forms.MDIParentFormNew
        ' 1000 is the client width the main window starts at.
        Assert.That(main.ClientSize.Width, Iz.EqualTo(1000))
        Database.CurrentUserID = 41
        Sql("delete from setting where UserID = 41")
        ' Gives user 41 a settings row, so the practice items that read settings find one.
        Sql("insert into setting (UserID, AutoCheckCorrectAnswer, ShowStatus, LearningLessionsIDList) values (41, 0, 'show all status', '5')")
        main.C1Ribbon1.SelectedTab = main.PracticeTab
        ' The practice tab's first control is a scrolling panel of groups. Each group's first
        ' child holds the items.
        Dim panel = DirectCast(main.PracticeTab.Controls(0), ScrollableControl)
        Dim dialogs As New List(Of Form)
        For Each group As Control In panel.Controls
            For Each item As Control In group.Controls(0).Controls
                If TypeOf item Is C1.Win.C1Ribbon.RibbonSeparator Then Continue For
                ' As the scroll bar brings the item's group into view.
                panel.ScrollControlIntoView(group)
                Pump()
                ' The control under the item's middle, found from the main window down as the mouse finds it.
                Dim point = item.PointToScreen(New Point(item.Width \ 2, item.Height \ 2))
                Dim hit As Control = main
                Do
                    Dim child = hit.GetChildAtPoint(hit.PointToClient(point), GetChildAtPointSkip.Invisible)
                    If child Is Nothing Then Exit Do
                    hit = child
                Loop
                Assert.That(hit, Iz.SameAs(item), item.Text)
                Answering(Sub() Click(hit), onForm:=
                    Sub(f)
                        dialogs.Add(f)
                        ' Modal dialogs are closed so that the click returns. Modeless ones stay
                        ' open, and all of them are recorded.
                        If f.Modal Then f.Close()
                    End Sub)
                If hit Is main.StartLearningButton Then Assert.That(Computer_Question_Bank.My.MyProject.Forms.PracticeForm.Created)
            Next
        Next
        Assert.That(dialogs.Select(Function(f) f.GetType()), Has.Member(GetType(PracticeSettingsForm)))
        ' Some later item in the same pass closes the practice form again.
        Assert.That(Computer_Question_Bank.My.MyProject.Forms.PracticeForm.Created, Iz.False, "End practice")
        Computer_Question_Bank.My.MyProject.Forms.LearningPerformanceForm.Close()
    End Sub

    <Test>
    Public Sub AfterASignInThatHidesTabsTheSelectedTabShowsItsOwnPage()
        OpenDatabase()
        Dim main = Computer_Question_Bank.My.MyProject.Forms.MDIParentFormNew
        ' For each tab, ShowTabsForRole runs under one ErrorTitle, the tab is selected, and the
        ' roles are then switched with the second title. Exactly one page, the selected tab's,
        ' must remain visible.
        For Each ribbonTab In {main.MastersRibbonTab, main.AdminQuestionVerificationRibbonTab, main.About_RibbonTab}
            Database.ErrorTitle = StringTable.ReadString(61408)
            main.ShowTabsForRole()
            main.C1Ribbon1.SelectedTab = ribbonTab
            Database.ErrorTitle = StringTable.ReadString(66751)
            main.ShowTabsForRole()
            Pump()
            Dim shown = main.C1Ribbon1.TabPages.Cast(Of Control).Where(Function(p) p.Visible)
            Assert.That(shown, Iz.EqualTo({main.C1Ribbon1.SelectedTab}), ribbonTab.Text)
        Next
    End Sub

    Friend Shared Function SourceFolder() As String
        Dim dir = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs from the test's base directory until a folder containing src is found.
        While Not Directory.Exists(Path.Combine(dir, "src"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return Path.Combine(dir, "src")
    End Function

    <Test>
    Public Sub ConnectionRunsAProgramQueryWithPositionalParameters()
        Sql("delete from tblUserMaster where UserName like 'start-%'")
        Dim users As New UserMasterClass With {.propUserName = "start-user", .propPassword = "pw1"}
        ' The first insert succeeds. A second insert of the same name returns False and leaves the
        ' first password stored.
        Assert.That(users.InsertNewUser(), Iz.True)
        Dim again As New UserMasterClass With {.propUserName = "start-user", .propPassword = "other"}
        Assert.That(again.InsertNewUser(), Iz.False)
        Assert.That(CInt(Scalar("select count(*) from tblUserMaster where UserName = 'start-user' and Password = 'pw1'")), Iz.EqualTo(1))
    End Sub

    <Test>
    Public Sub LicenceCheckRefusesAnEmptyFileAndAWrongKey()
        Dim file = Application.StartupPath & "\CS.ris"
        ' With the file deleted, the check fails, creates the file and reports the licence
        ' expired.
        IO.File.Delete(file)
        Dim security As New SecurityManager
        Assert.That(security.IsRegisteredApplication(), Iz.False)
        Assert.That(IO.File.Exists(file))
        Assert.That(security.IsApplicationExpired(), Iz.True)
        ' A key in the six-group layout is still refused.
        IO.File.WriteAllText(file, "ABCD-EFGH-IJKL-MNOP-QRST-UVWX" & Environment.NewLine)
        Assert.That(security.IsRegisteredApplication(), Iz.False)
        Assert.That(security.IsApplicationExpired(), Iz.True)
        ' Deleted so that later runs start without the file.
        IO.File.Delete(file)
    End Sub

End Class
