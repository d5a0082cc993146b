Partial Public Class MDIParentFormNew

    ''' <summary>The application menu's items: the screens that no tab holds.</summary>
    Friend WithEvents RegisterNewUserRibbonButton As C1.Win.C1Ribbon.RibbonButton
    ''' <summary>
    ''' Created near the end of InitializeComponent and added to the application menu's left pane in
    ''' order: register user, exam names, question count.
    ''' </summary>
    Friend WithEvents ExamNamesRibbonButton As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents QuestionCountRibbonButton As C1.Win.C1Ribbon.RibbonButton

    ''' <summary>
    ''' Creates the ribbon: every item declared in MDIParentFormNew.vb, in its tab and group.
    ''' </summary>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.C1SizerLight1 = New C1.Win.C1Sizer.C1SizerLight(Me._components)
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1Ribbon1 = New C1.Win.C1Ribbon.C1Ribbon()
        Me.RibbonApplicationMenu1 = New C1.Win.C1Ribbon.RibbonApplicationMenu()
        Me.RibbonConfigToolBar1 = New C1.Win.C1Ribbon.RibbonConfigToolBar()
        Me.RibbonQat1 = New C1.Win.C1Ribbon.RibbonQat()
        Me.AdminDashboardRibbonTab = New C1.Win.C1Ribbon.RibbonTab()
        Me.QuestionBankCreation = New C1.Win.C1Ribbon.RibbonGroup()
        Me.AddQuestions = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator1 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.EditQuestions = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator2 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.DeleteQuestion = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator19 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButtonSearchQuestion = New C1.Win.C1Ribbon.RibbonButton()
        Me.MastersRibbonTab = New C1.Win.C1Ribbon.RibbonTab()
        Me.Master_Email = New C1.Win.C1Ribbon.RibbonGroup()
        Me.Master_SendEmail = New C1.Win.C1Ribbon.RibbonButton()
        Me.Master_EmailSMTPSetting = New C1.Win.C1Ribbon.RibbonButton()
        Me.Master_SMS = New C1.Win.C1Ribbon.RibbonGroup()
        Me.Master_SendSMS = New C1.Win.C1Ribbon.RibbonButton()
        Me.Master_SMSTemplate = New C1.Win.C1Ribbon.RibbonButton()
        Me.About_RibbonTab = New C1.Win.C1Ribbon.RibbonTab()
        Me.About_Developer_RibbonGroup = New C1.Win.C1Ribbon.RibbonGroup()
        Me.About_Developer_RibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.Activate_RibbonGroup = New C1.Win.C1Ribbon.RibbonGroup()
        Me.Activate_RibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.ResetFactorySetting_RibbonGroup = New C1.Win.C1Ribbon.RibbonGroup()
        Me.ResetFactorySettingRibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.OnlineUpdate_RibbonGroup = New C1.Win.C1Ribbon.RibbonGroup()
        Me.CheckOnlineforNewQuestions_About_RibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator18 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.CheckOnlineforUpdationsInExistingQuestions_About_RibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.ExamModule = New C1.Win.C1Ribbon.RibbonTab()
        Me.RibbonGroup2 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.StartExam = New C1.Win.C1Ribbon.RibbonButton()
        Me.Navigation_ExamModule = New C1.Win.C1Ribbon.RibbonGroup()
        Me.FirstQuestion_ExamModule = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator9 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.PreviousQuestion_ExamModule = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator10 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.QuestionNo_ExamModule = New C1.Win.C1Ribbon.RibbonTextBox()
        Me.RibbonSeparator11 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.NextQuestion_ExamModule = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator12 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.LastQuestion_ExamModule = New C1.Win.C1Ribbon.RibbonButton()
        Me.ReviewExamResultGroup = New C1.Win.C1Ribbon.RibbonGroup()
        Me.ReViewExamResultButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.PracticeTab = New C1.Win.C1Ribbon.RibbonTab()
        Me.StartLearning = New C1.Win.C1Ribbon.RibbonGroup()
        Me.StartLearningButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.CheckCorrectAnswer = New C1.Win.C1Ribbon.RibbonGroup()
        Me.CheckMyCorrectAnswer = New C1.Win.C1Ribbon.RibbonButton()
        Me.Navigation = New C1.Win.C1Ribbon.RibbonGroup()
        Me.FirstQuestion = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator3 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.PreviousQuestion = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator4 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.gotolabel = New C1.Win.C1Ribbon.RibbonLabel()
        Me.QuestionNo = New C1.Win.C1Ribbon.RibbonTextBox()
        Me.RibbonSeparator5 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.NextQuestion = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator6 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.LastQuestion = New C1.Win.C1Ribbon.RibbonButton()
        Me.Performance = New C1.Win.C1Ribbon.RibbonGroup()
        Me.BookMarkOfLearningModule = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator8 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.PerformanceButtonOfLearningModule = New C1.Win.C1Ribbon.RibbonButton()
        Me.Setting = New C1.Win.C1Ribbon.RibbonGroup()
        Me.ReportErrorButtonOfLearningModule = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator7 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.SettingButtonOfLearningModule = New C1.Win.C1Ribbon.RibbonButton()
        Me.EndPracticeExam = New C1.Win.C1Ribbon.RibbonGroup()
        Me.EndExamButtonOfPractice = New C1.Win.C1Ribbon.RibbonButton()
        Me.AdminQuestionVerificationRibbonTab = New C1.Win.C1Ribbon.RibbonTab()
        Me.StartVerificationRibbonGroup = New C1.Win.C1Ribbon.RibbonGroup()
        Me.StartVerificationRibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.QueVerificationNavigationRibbonGroup = New C1.Win.C1Ribbon.RibbonGroup()
        Me.FirstQuestionRibbonButton_QueVerification = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator13 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.PreviousQuestionRibbonButton_QueVerification = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator14 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.GoToQuestionRibbonTextBox_QueVerification = New C1.Win.C1Ribbon.RibbonTextBox()
        Me.RibbonSeparator15 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.NextQuestionRibbonButton_QueVerification = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator16 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.LastQuestionRibbonButton_QueVerification = New C1.Win.C1Ribbon.RibbonButton()
        Me.QueVerificationSettingRibbonGroup = New C1.Win.C1Ribbon.RibbonGroup()
        Me.QueVerificationSettingRibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.OnlineUploadNewAndModifiedQuestions = New C1.Win.C1Ribbon.RibbonGroup()
        Me.OnlineUploadNewQuestionsRibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator17 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.OnlineUploadModifiedQuestionsRibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.AdminDashboardRibbonTab.Text = "Admin dashboard"
        Me.C1Ribbon1.Tabs.Add(Me.AdminDashboardRibbonTab)
        Me.QuestionBankCreation.Text = "Question bank"
        Me.AdminDashboardRibbonTab.Groups.Add(Me.QuestionBankCreation)
        Me.AddQuestions.Text = "Add questions"
        Me.QuestionBankCreation.Items.Add(Me.AddQuestions)
        Me.QuestionBankCreation.Items.Add(Me.RibbonSeparator1)
        Me.EditQuestions.Text = "Edit questions"
        Me.QuestionBankCreation.Items.Add(Me.EditQuestions)
        Me.QuestionBankCreation.Items.Add(Me.RibbonSeparator2)
        Me.DeleteQuestion.Text = "Delete question"
        Me.QuestionBankCreation.Items.Add(Me.DeleteQuestion)
        Me.QuestionBankCreation.Items.Add(Me.RibbonSeparator19)
        Me.RibbonButtonSearchQuestion.Text = "Search question"
        Me.QuestionBankCreation.Items.Add(Me.RibbonButtonSearchQuestion)
        Me.MastersRibbonTab.Text = "Masters"
        Me.C1Ribbon1.Tabs.Add(Me.MastersRibbonTab)
        Me.Master_Email.Text = "E-mail"
        Me.MastersRibbonTab.Groups.Add(Me.Master_Email)
        Me.Master_SendEmail.Text = "Send e-mail"
        Me.Master_Email.Items.Add(Me.Master_SendEmail)
        Me.Master_EmailSMTPSetting.Text = "SMTP settings"
        Me.Master_Email.Items.Add(Me.Master_EmailSMTPSetting)
        Me.Master_SMS.Text = "SMS"
        Me.MastersRibbonTab.Groups.Add(Me.Master_SMS)
        Me.Master_SendSMS.Text = "Send SMS"
        Me.Master_SMS.Items.Add(Me.Master_SendSMS)
        Me.Master_SMSTemplate.Text = "SMS templates"
        Me.Master_SMS.Items.Add(Me.Master_SMSTemplate)
        Me.About_RibbonTab.Text = "About"
        Me.C1Ribbon1.Tabs.Add(Me.About_RibbonTab)
        Me.About_Developer_RibbonGroup.Text = "Developer"
        Me.About_RibbonTab.Groups.Add(Me.About_Developer_RibbonGroup)
        Me.About_Developer_RibbonButton.Text = "About the developer"
        Me.About_Developer_RibbonGroup.Items.Add(Me.About_Developer_RibbonButton)
        Me.Activate_RibbonGroup.Text = "Activation"
        Me.About_RibbonTab.Groups.Add(Me.Activate_RibbonGroup)
        Me.Activate_RibbonButton.Text = "Activate"
        Me.Activate_RibbonGroup.Items.Add(Me.Activate_RibbonButton)
        Me.ResetFactorySetting_RibbonGroup.Text = "Settings"
        Me.About_RibbonTab.Groups.Add(Me.ResetFactorySetting_RibbonGroup)
        Me.ResetFactorySettingRibbonButton.Text = "Reset factory settings"
        Me.ResetFactorySetting_RibbonGroup.Items.Add(Me.ResetFactorySettingRibbonButton)
        Me.OnlineUpdate_RibbonGroup.Text = "Online update"
        Me.About_RibbonTab.Groups.Add(Me.OnlineUpdate_RibbonGroup)
        Me.CheckOnlineforNewQuestions_About_RibbonButton.Text = "Check online for new questions"
        Me.OnlineUpdate_RibbonGroup.Items.Add(Me.CheckOnlineforNewQuestions_About_RibbonButton)
        Me.OnlineUpdate_RibbonGroup.Items.Add(Me.RibbonSeparator18)
        Me.CheckOnlineforUpdationsInExistingQuestions_About_RibbonButton.Text = "Check online for changed questions"
        Me.OnlineUpdate_RibbonGroup.Items.Add(Me.CheckOnlineforUpdationsInExistingQuestions_About_RibbonButton)
        Me.ExamModule.Text = "Exam"
        Me.C1Ribbon1.Tabs.Add(Me.ExamModule)
        Me.RibbonGroup2.Text = "Exam"
        Me.ExamModule.Groups.Add(Me.RibbonGroup2)
        Me.StartExam.Text = "Start exam"
        Me.RibbonGroup2.Items.Add(Me.StartExam)
        Me.Navigation_ExamModule.Text = "Navigation"
        Me.ExamModule.Groups.Add(Me.Navigation_ExamModule)
        Me.FirstQuestion_ExamModule.Text = "First"
        Me.Navigation_ExamModule.Items.Add(Me.FirstQuestion_ExamModule)
        Me.Navigation_ExamModule.Items.Add(Me.RibbonSeparator9)
        Me.PreviousQuestion_ExamModule.Text = "Previous"
        Me.Navigation_ExamModule.Items.Add(Me.PreviousQuestion_ExamModule)
        Me.Navigation_ExamModule.Items.Add(Me.RibbonSeparator10)
        Me.Navigation_ExamModule.Items.Add(Me.QuestionNo_ExamModule)
        Me.Navigation_ExamModule.Items.Add(Me.RibbonSeparator11)
        Me.NextQuestion_ExamModule.Text = "Next"
        Me.Navigation_ExamModule.Items.Add(Me.NextQuestion_ExamModule)
        Me.Navigation_ExamModule.Items.Add(Me.RibbonSeparator12)
        Me.LastQuestion_ExamModule.Text = "Last"
        Me.Navigation_ExamModule.Items.Add(Me.LastQuestion_ExamModule)
        Me.ReviewExamResultGroup.Text = "Results"
        Me.ExamModule.Groups.Add(Me.ReviewExamResultGroup)
        Me.ReViewExamResultButton.Text = "Review exam results"
        Me.ReviewExamResultGroup.Items.Add(Me.ReViewExamResultButton)
        Me.PracticeTab.Text = "Practice"
        Me.C1Ribbon1.Tabs.Add(Me.PracticeTab)
        Me.StartLearning.Text = "Learning"
        Me.PracticeTab.Groups.Add(Me.StartLearning)
        Me.StartLearningButton.Text = "Start learning"
        Me.StartLearning.Items.Add(Me.StartLearningButton)
        Me.CheckCorrectAnswer.Text = "Answer"
        Me.PracticeTab.Groups.Add(Me.CheckCorrectAnswer)
        Me.CheckMyCorrectAnswer.Text = "Check my answer"
        Me.CheckCorrectAnswer.Items.Add(Me.CheckMyCorrectAnswer)
        Me.Navigation.Text = "Navigation"
        Me.PracticeTab.Groups.Add(Me.Navigation)
        Me.FirstQuestion.Text = "First"
        Me.Navigation.Items.Add(Me.FirstQuestion)
        Me.Navigation.Items.Add(Me.RibbonSeparator3)
        Me.PreviousQuestion.Text = "Previous"
        Me.Navigation.Items.Add(Me.PreviousQuestion)
        Me.Navigation.Items.Add(Me.RibbonSeparator4)
        Me.gotolabel.Text = "Go to"
        Me.Navigation.Items.Add(Me.gotolabel)
        Me.Navigation.Items.Add(Me.QuestionNo)
        Me.Navigation.Items.Add(Me.RibbonSeparator5)
        Me.NextQuestion.Text = "Next"
        Me.Navigation.Items.Add(Me.NextQuestion)
        Me.Navigation.Items.Add(Me.RibbonSeparator6)
        Me.LastQuestion.Text = "Last"
        Me.Navigation.Items.Add(Me.LastQuestion)
        Me.Performance.Text = "Performance"
        Me.PracticeTab.Groups.Add(Me.Performance)
        Me.BookMarkOfLearningModule.Text = "Bookmarks"
        Me.Performance.Items.Add(Me.BookMarkOfLearningModule)
        Me.Performance.Items.Add(Me.RibbonSeparator8)
        Me.PerformanceButtonOfLearningModule.Text = "Performance"
        Me.Performance.Items.Add(Me.PerformanceButtonOfLearningModule)
        Me.Setting.Text = "Setting"
        Me.PracticeTab.Groups.Add(Me.Setting)
        Me.ReportErrorButtonOfLearningModule.Text = "Report an error"
        Me.Setting.Items.Add(Me.ReportErrorButtonOfLearningModule)
        Me.Setting.Items.Add(Me.RibbonSeparator7)
        Me.SettingButtonOfLearningModule.Text = "Settings"
        Me.Setting.Items.Add(Me.SettingButtonOfLearningModule)
        Me.EndPracticeExam.Text = "End"
        Me.PracticeTab.Groups.Add(Me.EndPracticeExam)
        Me.EndExamButtonOfPractice.Text = "End practice"
        Me.EndPracticeExam.Items.Add(Me.EndExamButtonOfPractice)
        Me.AdminQuestionVerificationRibbonTab.Text = "Question verification"
        Me.C1Ribbon1.Tabs.Add(Me.AdminQuestionVerificationRibbonTab)
        Me.StartVerificationRibbonGroup.Text = "Verification"
        Me.AdminQuestionVerificationRibbonTab.Groups.Add(Me.StartVerificationRibbonGroup)
        Me.StartVerificationRibbonButton.Text = "Start verification"
        Me.StartVerificationRibbonGroup.Items.Add(Me.StartVerificationRibbonButton)
        Me.QueVerificationNavigationRibbonGroup.Text = "Navigation"
        Me.AdminQuestionVerificationRibbonTab.Groups.Add(Me.QueVerificationNavigationRibbonGroup)
        Me.FirstQuestionRibbonButton_QueVerification.Text = "First"
        Me.QueVerificationNavigationRibbonGroup.Items.Add(Me.FirstQuestionRibbonButton_QueVerification)
        Me.QueVerificationNavigationRibbonGroup.Items.Add(Me.RibbonSeparator13)
        Me.PreviousQuestionRibbonButton_QueVerification.Text = "Previous"
        Me.QueVerificationNavigationRibbonGroup.Items.Add(Me.PreviousQuestionRibbonButton_QueVerification)
        Me.QueVerificationNavigationRibbonGroup.Items.Add(Me.RibbonSeparator14)
        Me.QueVerificationNavigationRibbonGroup.Items.Add(Me.GoToQuestionRibbonTextBox_QueVerification)
        Me.QueVerificationNavigationRibbonGroup.Items.Add(Me.RibbonSeparator15)
        Me.NextQuestionRibbonButton_QueVerification.Text = "Next"
        Me.QueVerificationNavigationRibbonGroup.Items.Add(Me.NextQuestionRibbonButton_QueVerification)
        Me.QueVerificationNavigationRibbonGroup.Items.Add(Me.RibbonSeparator16)
        Me.LastQuestionRibbonButton_QueVerification.Text = "Last"
        Me.QueVerificationNavigationRibbonGroup.Items.Add(Me.LastQuestionRibbonButton_QueVerification)
        Me.QueVerificationSettingRibbonGroup.Text = "Settings"
        Me.AdminQuestionVerificationRibbonTab.Groups.Add(Me.QueVerificationSettingRibbonGroup)
        Me.QueVerificationSettingRibbonButton.Text = "Verification settings"
        Me.QueVerificationSettingRibbonGroup.Items.Add(Me.QueVerificationSettingRibbonButton)
        Me.OnlineUploadNewAndModifiedQuestions.Text = "Online upload"
        Me.AdminQuestionVerificationRibbonTab.Groups.Add(Me.OnlineUploadNewAndModifiedQuestions)
        Me.OnlineUploadNewQuestionsRibbonButton.Text = "Upload new questions"
        Me.OnlineUploadNewAndModifiedQuestions.Items.Add(Me.OnlineUploadNewQuestionsRibbonButton)
        Me.OnlineUploadNewAndModifiedQuestions.Items.Add(Me.RibbonSeparator17)
        Me.OnlineUploadModifiedQuestionsRibbonButton.Text = "Upload modified questions"
        Me.OnlineUploadNewAndModifiedQuestions.Items.Add(Me.OnlineUploadModifiedQuestionsRibbonButton)
        Me.RegisterNewUserRibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.RegisterNewUserRibbonButton.Text = "Register a new user"
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.RegisterNewUserRibbonButton)
        Me.ExamNamesRibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.ExamNamesRibbonButton.Text = "Exam names"
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.ExamNamesRibbonButton)
        Me.QuestionCountRibbonButton = New C1.Win.C1Ribbon.RibbonButton()
        Me.QuestionCountRibbonButton.Text = "Question count"
        Me.RibbonApplicationMenu1.LeftPaneItems.Add(Me.QuestionCountRibbonButton)
        Me.C1Ribbon1.ApplicationMenuHolder = Me.RibbonApplicationMenu1
        Me.RibbonApplicationMenu1.Text = "Menu"
        Me.C1Ribbon1.ConfigToolBarHolder = Me.RibbonConfigToolBar1
        Me.C1Ribbon1.QatHolder = Me.RibbonQat1
        Me.C1Ribbon1.SelectedIndex = 1
        Me.Controls.Add(Me.C1Ribbon1)
        Me.C1SizerLight1.SetAutoResize(Me, True)
        Me.IsMdiContainer = True
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Text = "Computer Question Bank"
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

End Class
