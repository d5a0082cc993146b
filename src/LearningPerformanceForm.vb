' Shows the current user's question statistics as a five-series chart built with the C1Chart
' library. When the form loads and each time it is activated, the form reads five counts from a
' QuestionBankCreationClass instance and keeps them in fields. It then builds a fresh in-memory
' table and binds each chart series to its own pair of columns. The same counts also supply each
' series' tooltip and its visible data label.
Imports C1.Win.C1Chart

Public Class LearningPerformanceForm
    ''' <summary>
    ''' Created once with the form and reused on every refresh, so each refresh asks this same
    ''' instance for the current user's counts.
    ''' </summary>
    Dim LessonQuestionStore As QuestionBankCreationClass = New QuestionBankCreationClass
    ''' <summary>
    ''' TQ, VQ, RAQ, WAQ and NAQ cache the five counts from the last refresh. They are overwritten
    ''' on each call and feed the table rows, the tooltips and the data labels.
    ''' </summary>
    Dim TQ As Int32
    Dim VQ As Int32
    Dim RAQ As Int32
    Dim WAQ As Int32
    Dim NAQ As Int32
    ''' <summary>
    ''' On the first display both Load and Activated run, so the chart is usually built twice in a
    ''' row.
    ''' </summary>
    Private Sub LearningPerformanceFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowPersonalLearningPerformance()

    End Sub
    ''' <summary>
    ''' The chart must already define at least five series in its first chart group, because indexes
    ''' 0 to 4 are used below. Otherwise SeriesList raises an out-of-range error.
    ''' </summary>
    Private Sub ShowPersonalLearningPerformance()
        LabelUserName.Text = App.Database.CurrentUserName
        TQ = LessonQuestionStore.TotalQuestionsForCurrentUser
        VQ = LessonQuestionStore.VisitedQuestionsForCurrentUser
        RAQ = LessonQuestionStore.RightAnsweredQuestionsForCurrentUser
        WAQ = LessonQuestionStore.WrongAnsweredQuestionsForCurrentUser
        NAQ = LessonQuestionStore.NotAnsweredQuestionsForCurrentUser


        Dim ds As New DataSet
        Dim dt1 As New DataTable

        ' The columns come in five X/Y pairs, one pair per series. Each Series* column is the X
        ' field and the column after it is the Y field.
        Dim column0 As New DataColumn("Series", Type.GetType("System.Int32"))
        Dim column1 As New DataColumn("Total", Type.GetType("System.Int32"))
        Dim column2 As New DataColumn("Series1", Type.GetType("System.Int32"))
        Dim column3 As New DataColumn("Visited", Type.GetType("System.Int32"))
        Dim column4 As New DataColumn("Series2", Type.GetType("System.Int32"))
        Dim column7 As New DataColumn("Right", Type.GetType("System.Int32"))
        Dim column5 As New DataColumn("Series3", Type.GetType("System.Int32"))
        Dim column8 As New DataColumn("Wrong", Type.GetType("System.Int32"))
        Dim column9 As New DataColumn("Series4", Type.GetType("System.Int32"))
        Dim column10 As New DataColumn("NotAnswered", Type.GetType("System.Int32"))


        dt1.Columns.Add(column0)
        dt1.Columns.Add(column1)
        dt1.Columns.Add(column2)
        dt1.Columns.Add(column3)
        dt1.Columns.Add(column4)
        dt1.Columns.Add(column7)
        dt1.Columns.Add(column5)
        dt1.Columns.Add(column8)
        dt1.Columns.Add(column9)
        dt1.Columns.Add(column10)

        Dim dr1 As DataRow

        ' Each row fills only its own pair of columns and leaves the others DBNull. For example,
        ' with TQ=20 and VQ=12, row 0 holds Series=1 and Total=20, and row 1 holds Series1=1 and
        ' Visited=12. Every bar therefore sits at X=1.
        dr1 = dt1.NewRow()
        dr1("Series") = 1
        dr1("Total") = TQ
        dt1.Rows.Add(dr1)
        dr1 = dt1.NewRow()
        dr1("Series1") = 1
        dr1("Visited") = VQ
        dt1.Rows.Add(dr1)
        dr1 = dt1.NewRow()
        dr1("Series2") = 1
        dr1("Right") = RAQ
        dt1.Rows.Add(dr1)
        dr1 = dt1.NewRow()
        dr1("Series3") = 1
        dr1("Wrong") = WAQ
        dt1.Rows.Add(dr1)
        dr1 = dt1.NewRow()
        dr1("Series4") = 1
        dr1("NotAnswered") = NAQ
        dt1.Rows.Add(dr1)
        ds.Tables.Add(dt1)

        ' A new DataSet is bound on every refresh, replacing the previous binding. The DataField
        ' names below must match the column names above exactly.
        Chart1.DataSource = ds
        Chart1.ChartGroups(0).ChartData.SeriesList(0).X.DataField = "Series"
        Chart1.ChartGroups(0).ChartData.SeriesList(0).Y.DataField = "Total"

        Chart1.ChartGroups(0).ChartData.SeriesList(1).X.DataField = "Series1"
        Chart1.ChartGroups(0).ChartData.SeriesList(1).Y.DataField = "Visited"

        Chart1.ChartGroups(0).ChartData.SeriesList(2).X.DataField = "Series2"
        Chart1.ChartGroups(0).ChartData.SeriesList(2).Y.DataField = "Right"

        Chart1.ChartGroups(0).ChartData.SeriesList(3).X.DataField = "Series3"
        Chart1.ChartGroups(0).ChartData.SeriesList(3).Y.DataField = "Wrong"

        Chart1.ChartGroups(0).ChartData.SeriesList(4).X.DataField = "Series4"
        Chart1.ChartGroups(0).ChartData.SeriesList(4).Y.DataField = "NotAnswered"
        ' The tooltips use the cached counts, so they show the same values as the bound Y fields.
        Chart1.ChartGroups(0).ChartData.SeriesList(0).TooltipText = "No of Questions Attempted : " + TQ.ToString
        Chart1.ChartGroups(0).ChartData.SeriesList(1).TooltipText = "No of Questions Visited : " + VQ.ToString
        Chart1.ChartGroups(0).ChartData.SeriesList(2).TooltipText = "No of Questions Answered Correctly: " + RAQ.ToString
        Chart1.ChartGroups(0).ChartData.SeriesList(3).TooltipText = "No of Questions Answered Wrongly: " + WAQ.ToString
        Chart1.ChartGroups(0).ChartData.SeriesList(4).TooltipText = "No of Questions not Answered: " + NAQ.ToString
        ' The label text is set directly from the counts, not read from the bound data, so it must
        ' be kept in step with the Y values.
        Chart1.ChartGroups(0).ChartData.SeriesList(0).DataLabel.Text = TQ.ToString
        Chart1.ChartGroups(0).ChartData.SeriesList(0).DataLabel.Visible = True

        Chart1.ChartGroups(0).ChartData.SeriesList(1).DataLabel.Text = VQ.ToString
        Chart1.ChartGroups(0).ChartData.SeriesList(1).DataLabel.Visible = True
        Chart1.ChartGroups(0).ChartData.SeriesList(2).DataLabel.Text = RAQ.ToString
        Chart1.ChartGroups(0).ChartData.SeriesList(2).DataLabel.Visible = True
        Chart1.ChartGroups(0).ChartData.SeriesList(3).DataLabel.Text = WAQ.ToString
        Chart1.ChartGroups(0).ChartData.SeriesList(3).DataLabel.Visible = True
        Chart1.ChartGroups(0).ChartData.SeriesList(4).DataLabel.Text = NAQ.ToString
        Chart1.ChartGroups(0).ChartData.SeriesList(4).DataLabel.Visible = True
        Chart1.ChartGroups(0).ChartData.SeriesList(0).DataLabel.Compass = CType(0, LabelCompassEnum)
        Chart1.ChartGroups(0).ChartData.SeriesList(1).DataLabel.Compass = CType(0, LabelCompassEnum)
        Chart1.ChartGroups(0).ChartData.SeriesList(2).DataLabel.Compass = CType(0, LabelCompassEnum)
        Chart1.ChartGroups(0).ChartData.SeriesList(3).DataLabel.Compass = CType(0, LabelCompassEnum)
        Chart1.ChartGroups(0).ChartData.SeriesList(4).DataLabel.Compass = CType(0, LabelCompassEnum)

        ' All five labels are given the same white text colour.
        Chart1.ChartGroups(0).ChartData.SeriesList(0).DataLabel.Style.ForeColor = Color.White
        Chart1.ChartGroups(0).ChartData.SeriesList(1).DataLabel.Style.ForeColor = Color.White
        Chart1.ChartGroups(0).ChartData.SeriesList(2).DataLabel.Style.ForeColor = Color.White
        Chart1.ChartGroups(0).ChartData.SeriesList(3).DataLabel.Style.ForeColor = Color.White
        Chart1.ChartGroups(0).ChartData.SeriesList(4).DataLabel.Style.ForeColor = Color.White

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
    End Sub

    ''' <summary>
    ''' Re-querying on every activation lets counts changed elsewhere show up when the user returns
    ''' to this form.
    ''' </summary>
    Private Sub LearningPerformanceFormActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ShowPersonalLearningPerformance()
    End Sub

    Private Sub Chart1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chart1.Load

    End Sub

End Class
