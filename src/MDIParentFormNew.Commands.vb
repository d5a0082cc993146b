Imports App

''' <summary>
''' What the main window does on start and for each ribbon item.
''' </summary>
Partial Public Class MDIParentFormNew

    Private Sub MDIParentFormNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Database.OpenConnection()
        LoginForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The admin sees every tab; other users do not see the admin dashboard, masters and verification tabs.
    ''' </summary>
    Friend Sub ShowTabsForRole()
        Dim admin As Boolean = Database.ErrorTitle = StringTable.ReadString(61408)
        AdminDashboardRibbonTab.Visible = admin
        MastersRibbonTab.Visible = admin
        AdminQuestionVerificationRibbonTab.Visible = admin
    End Sub

    Private Sub RegisterNewUserRibbonButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterNewUserRibbonButton.Click
        RegisterNewUserForm.ShowDialog()
    End Sub

    Private Sub PerformanceButtonOfLearningModule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PerformanceButtonOfLearningModule.Click
        LearningPerformanceForm1.MdiParent = Me
        LearningPerformanceForm1.Show()
        LearningPerformanceForm1.Activate()
    End Sub

End Class
