<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExamSettingForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExamSettingForm))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnStartExamNow = New System.Windows.Forms.Button()
        Me.chkSelectAllLessons = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DGLessonNamesList = New System.Windows.Forms.DataGridView()
        Me.colSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LessonID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LessonName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalQuestions = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboExamTime = New System.Windows.Forms.ComboBox()
        Me.txtMaximumQuestions = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtExamName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.C1SizerLight1 = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGLessonNamesList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnStartExamNow)
        Me.GroupBox1.Controls.Add(Me.chkSelectAllLessons)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.DGLessonNamesList)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboExamTime)
        Me.GroupBox1.Controls.Add(Me.txtMaximumQuestions)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtExamName)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(627, 444)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        '
        'BtnStartExamNow
        '
        Me.BtnStartExamNow.Location = New System.Drawing.Point(485, 395)
        Me.BtnStartExamNow.Name = "BtnStartExamNow"
        Me.BtnStartExamNow.Size = New System.Drawing.Size(130, 40)
        Me.BtnStartExamNow.TabIndex = 35
        Me.BtnStartExamNow.Text = "Start Exam Now"
        Me.BtnStartExamNow.UseVisualStyleBackColor = True
        '
        'chkSelectAllLessons
        '
        Me.chkSelectAllLessons.AutoSize = True
        Me.chkSelectAllLessons.Location = New System.Drawing.Point(154, 47)
        Me.chkSelectAllLessons.Name = "chkSelectAllLessons"
        Me.chkSelectAllLessons.Size = New System.Drawing.Size(122, 17)
        Me.chkSelectAllLessons.TabIndex = 34
        Me.chkSelectAllLessons.Text = "All Lessons Selected"
        Me.chkSelectAllLessons.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(306, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(305, 13)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "To Un-Select All, click on the box beside any Lesson"
        '
        'DGLessonNamesList
        '
        Me.DGLessonNamesList.AllowUserToAddRows = False
        Me.DGLessonNamesList.AllowUserToDeleteRows = False
        Me.DGLessonNamesList.AllowUserToResizeColumns = False
        Me.DGLessonNamesList.AllowUserToResizeRows = False
        Me.DGLessonNamesList.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGLessonNamesList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DGLessonNamesList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGLessonNamesList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colSelect, Me.LessonID, Me.LessonName, Me.TotalQuestions})
        Me.DGLessonNamesList.Location = New System.Drawing.Point(146, 67)
        Me.DGLessonNamesList.Name = "DGLessonNamesList"
        Me.DGLessonNamesList.RowHeadersVisible = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DGLessonNamesList.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGLessonNamesList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGLessonNamesList.Size = New System.Drawing.Size(469, 291)
        Me.DGLessonNamesList.TabIndex = 32
        '
        'colSelect
        '
        Me.colSelect.FalseValue = "0"
        Me.colSelect.HeaderText = ""
        Me.colSelect.IndeterminateValue = "0"
        Me.colSelect.Name = "colSelect"
        Me.colSelect.TrueValue = "1"
        Me.colSelect.Width = 30
        '
        'LessonID
        '
        Me.LessonID.HeaderText = "Lesson ID"
        Me.LessonID.Name = "LessonID"
        Me.LessonID.ReadOnly = True
        Me.LessonID.Visible = False
        '
        'LessonName
        '
        Me.LessonName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LessonName.HeaderText = "Lesson Name"
        Me.LessonName.Name = "LessonName"
        Me.LessonName.ReadOnly = True
        '
        'TotalQuestions
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.TotalQuestions.DefaultCellStyle = DataGridViewCellStyle2
        Me.TotalQuestions.HeaderText = "# of Questions"
        Me.TotalQuestions.MinimumWidth = 120
        Me.TotalQuestions.Name = "TotalQuestions"
        Me.TotalQuestions.ReadOnly = True
        Me.TotalQuestions.Width = 120
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(240, 408)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(210, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "(Can not create more than 200 Questions)"
        '
        'cboExamTime
        '
        Me.cboExamTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExamTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboExamTime.FormattingEnabled = True
        Me.cboExamTime.Location = New System.Drawing.Point(146, 365)
        Me.cboExamTime.Name = "cboExamTime"
        Me.cboExamTime.Size = New System.Drawing.Size(469, 24)
        Me.cboExamTime.TabIndex = 25
        '
        'txtMaximumQuestions
        '
        Me.txtMaximumQuestions.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtMaximumQuestions.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaximumQuestions.Location = New System.Drawing.Point(146, 403)
        Me.txtMaximumQuestions.MaxLength = 3
        Me.txtMaximumQuestions.Name = "txtMaximumQuestions"
        Me.txtMaximumQuestions.ShortcutsEnabled = False
        Me.txtMaximumQuestions.Size = New System.Drawing.Size(88, 23)
        Me.txtMaximumQuestions.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 406)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(126, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Maximum Questions"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 370)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Select Exam Duration"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Select Lesson(s) List"
        '
        'txtExamName
        '
        Me.txtExamName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExamName.Location = New System.Drawing.Point(146, 19)
        Me.txtExamName.MaxLength = 50
        Me.txtExamName.Name = "txtExamName"
        Me.txtExamName.Size = New System.Drawing.Size(469, 23)
        Me.txtExamName.TabIndex = 0
        Me.txtExamName.Text = "Exam_Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Exam Name"
        '
        'C1SizerLight1
        '
        Me.C1SizerLight1.SetAutoResize(Me, True)
        '
        'ExamSettingForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(647, 458)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(200, 200)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExamSettingForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exam Set-Up"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DGLessonNamesList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMaximumQuestions As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtExamName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboExamTime As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DGLessonNamesList As System.Windows.Forms.DataGridView
    Friend WithEvents colSelect As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents LessonID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LessonName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalQuestions As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkSelectAllLessons As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents BtnStartExamNow As System.Windows.Forms.Button
    Friend WithEvents C1SizerLight1 As C1.Win.C1Sizer.C1SizerLight
End Class
