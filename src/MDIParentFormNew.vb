' Declares the designer-managed half of a ribbon form built on the C1 ribbon library. It holds one
' field per ribbon tab, group, button, text box, label and separator, plus a component container
' and an error-reporter object. The constructor runs InitializeComponent, which assigns these
' fields. Because they are declared WithEvents, a Handles clause on any of them attaches when the
' field is assigned and detaches when it is reassigned. Dispose releases the component container
' and then hands off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDIParentFormNew
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Created for each form instance during construction, before the constructor body calls
    ''' InitializeComponent, so it already exists by the time the ribbon fields are assigned.
    ''' </summary>
    Private _errorsReporter As New ErrorsReportedClass

    ''' <summary>
    ''' InitializeComponent must stay the first step in this constructor. Until it runs, every
    ''' ribbon field below is Nothing, so any extra setup that touches them has to come after it.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is True only on an explicit Dispose call. On the finalizer path it is
        ' False, and the container is skipped because managed objects may already be collected.
        ' The null check covers a form where the container was never created.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' The base call runs whether or not disposing is set, so the form's own resources are
        ' released on both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Layout helper from the C1 sizer library. Like every field below, it is Friend, so other code
    ''' in the same assembly can reach it directly.
    ''' </summary>
    Friend WithEvents C1SizerLight1 As C1.Win.C1Sizer.C1SizerLight
    ''' <summary>
    ''' Admin tab: buttons sit inside groups, and the separators between buttons only split them
    ''' visually.
    ''' </summary>
    Friend WithEvents AdminDashboardRibbonTab As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents QuestionBankCreation As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents AddQuestions As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator1 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents EditQuestions As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator2 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents DeleteQuestion As C1.Win.C1Ribbon.RibbonButton
    ''' <summary>
    ''' Masters tab: an email group and an SMS group, each holding its own pair of buttons.
    ''' </summary>
    Friend WithEvents MastersRibbonTab As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents Master_Email As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents Master_SendEmail As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Master_EmailSMTPSetting As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Master_SMS As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents Master_SendSMS As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Master_SMSTemplate As C1.Win.C1Ribbon.RibbonButton
    ''' <summary>
    ''' About tab: its developer, activation and reset groups are declared here, and its online
    ''' update group further down.
    ''' </summary>
    Friend WithEvents About_RibbonTab As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents About_Developer_RibbonGroup As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents About_Developer_RibbonButton As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Activate_RibbonGroup As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents Activate_RibbonButton As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents ResetFactorySetting_RibbonGroup As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ResetFactorySettingRibbonButton As C1.Win.C1Ribbon.RibbonButton
    ''' <summary>
    ''' Exam tab: its navigation group copies the practice tab's layout but uses its own
    ''' RibbonTextBox, QuestionNo_ExamModule, rather than sharing QuestionNo.
    ''' </summary>
    Friend WithEvents ExamModule As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents RibbonGroup2 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents StartExam As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Navigation_ExamModule As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents FirstQuestion_ExamModule As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator9 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents PreviousQuestion_ExamModule As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator10 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents QuestionNo_ExamModule As C1.Win.C1Ribbon.RibbonTextBox
    Friend WithEvents RibbonSeparator11 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents NextQuestion_ExamModule As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator12 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents LastQuestion_ExamModule As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents ReviewExamResultGroup As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ReViewExamResultButton As C1.Win.C1Ribbon.RibbonButton
    ''' <summary>
    ''' Practice tab: the largest tab here, with groups for starting, answer checking, navigation,
    ''' performance, settings and ending the session.
    ''' </summary>
    Friend WithEvents PracticeTab As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents StartLearning As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents StartLearningButton As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents CheckCorrectAnswer As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents CheckMyCorrectAnswer As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Navigation As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents FirstQuestion As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator3 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents PreviousQuestion As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator4 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents gotolabel As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents QuestionNo As C1.Win.C1Ribbon.RibbonTextBox
    Friend WithEvents RibbonSeparator5 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents NextQuestion As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator6 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents LastQuestion As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Performance As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents BookMarkOfLearningModule As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator8 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents PerformanceButtonOfLearningModule As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents Setting As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ReportErrorButtonOfLearningModule As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator7 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents SettingButtonOfLearningModule As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents EndPracticeExam As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents EndExamButtonOfPractice As C1.Win.C1Ribbon.RibbonButton
    ''' <summary>
    ''' The config toolbar, application menu and quick-access toolbar belong to the ribbon as a
    ''' whole rather than to any single tab.
    ''' </summary>
    Friend WithEvents RibbonConfigToolBar1 As C1.Win.C1Ribbon.RibbonConfigToolBar
    Friend WithEvents RibbonApplicationMenu1 As C1.Win.C1Ribbon.RibbonApplicationMenu
    Friend WithEvents RibbonQat1 As C1.Win.C1Ribbon.RibbonQat
    Friend WithEvents C1Ribbon1 As C1.Win.C1Ribbon.C1Ribbon
    ''' <summary>
    ''' Question verification tab: it repeats the first, previous, go-to, next and last navigation
    ''' pattern with its own set of controls.
    ''' </summary>
    Friend WithEvents AdminQuestionVerificationRibbonTab As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents StartVerificationRibbonGroup As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents StartVerificationRibbonButton As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents QueVerificationNavigationRibbonGroup As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents FirstQuestionRibbonButton_QueVerification As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator13 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents PreviousQuestionRibbonButton_QueVerification As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator14 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents GoToQuestionRibbonTextBox_QueVerification As C1.Win.C1Ribbon.RibbonTextBox
    Friend WithEvents RibbonSeparator15 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents NextQuestionRibbonButton_QueVerification As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator16 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents LastQuestionRibbonButton_QueVerification As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents QueVerificationSettingRibbonGroup As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents QueVerificationSettingRibbonButton As C1.Win.C1Ribbon.RibbonButton
    ''' <summary>
    ''' Upload group: two buttons split by a separator, one for new questions and one for modified
    ''' ones.
    ''' </summary>
    Friend WithEvents OnlineUploadNewAndModifiedQuestions As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents OnlineUploadNewQuestionsRibbonButton As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator17 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents OnlineUploadModifiedQuestionsRibbonButton As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents OnlineUpdate_RibbonGroup As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents CheckOnlineforNewQuestions_About_RibbonButton As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator18 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents CheckOnlineforUpdationsInExistingQuestions_About_RibbonButton As C1.Win.C1Ribbon.RibbonButton
    ''' <summary>
    ''' The search button and its separator are declared last. Their place in the ribbon depends on
    ''' which group they are added to, not on their order in this list.
    ''' </summary>
    Friend WithEvents RibbonButtonSearchQuestion As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator19 As C1.Win.C1Ribbon.RibbonSeparator
End Class
