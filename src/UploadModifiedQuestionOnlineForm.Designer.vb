<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UploadModifiedQuestionOnlineForm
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UploadModifiedQuestionOnlineForm))
        Me.Sizer1 = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Sizer2 = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.UploadStatusLabel = New System.Windows.Forms.Label()
        Me.LoadModifiedQuestionsButton = New System.Windows.Forms.Button()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.QuestionsGrid = New System.Windows.Forms.DataGridView()
        Me.UploadButton = New System.Windows.Forms.Button()
        Me.UploadWorker = New System.ComponentModel.BackgroundWorker()
        Me.QuestionsGroup = New System.Windows.Forms.GroupBox()
        CType(Me.Sizer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sizer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuestionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.QuestionsGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'UploadStatusLabel
        '
        Me.UploadStatusLabel.AutoSize = True
        Me.UploadStatusLabel.Font = New System.Drawing.Font("Edwardian Script ITC", 45.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UploadStatusLabel.ForeColor = System.Drawing.Color.Blue
        Me.UploadStatusLabel.Location = New System.Drawing.Point(17, 251)
        Me.UploadStatusLabel.Name = "UploadStatusLabel"
        Me.UploadStatusLabel.Size = New System.Drawing.Size(1023, 69)
        Me.UploadStatusLabel.TabIndex = 37
        Me.UploadStatusLabel.Text = "In Progress Uploading Modified Question No # "
        '
        'LoadModifiedQuestionsButton
        '
        Me.LoadModifiedQuestionsButton.BackColor = System.Drawing.Color.DodgerBlue
        Me.LoadModifiedQuestionsButton.Font = New System.Drawing.Font("Edwardian Script ITC", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadModifiedQuestionsButton.ForeColor = System.Drawing.Color.Yellow
        Me.LoadModifiedQuestionsButton.Location = New System.Drawing.Point(365, 12)
        Me.LoadModifiedQuestionsButton.Name = "LoadModifiedQuestionsButton"
        Me.LoadModifiedQuestionsButton.Size = New System.Drawing.Size(288, 45)
        Me.LoadModifiedQuestionsButton.TabIndex = 38
        Me.LoadModifiedQuestionsButton.Text = "Load Modified Questions"
        Me.LoadModifiedQuestionsButton.UseVisualStyleBackColor = False
        '
        'InfoLabel
        '
        Me.InfoLabel.AutoSize = True
        Me.InfoLabel.Font = New System.Drawing.Font("Edwardian Script ITC", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.InfoLabel.Location = New System.Drawing.Point(15, -3)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(274, 17)
        Me.InfoLabel.TabIndex = 36
        Me.InfoLabel.Text = "Modified Questions List To Upload Online"
        '
        'QuestionsGrid
        '
        Me.QuestionsGrid.AllowUserToAddRows = False
        Me.QuestionsGrid.AllowUserToDeleteRows = False
        Me.QuestionsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Blue
        Me.QuestionsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.QuestionsGrid.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Edwardian Script ITC", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuestionsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.QuestionsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.QuestionsGrid.Location = New System.Drawing.Point(6, 19)
        Me.QuestionsGrid.MultiSelect = False
        Me.QuestionsGrid.Name = "QuestionsGrid"
        Me.QuestionsGrid.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Edwardian Script ITC", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuestionsGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.QuestionsGrid.RowHeadersWidth = 40
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Edwardian Script ITC", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Blue
        Me.QuestionsGrid.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.QuestionsGrid.RowTemplate.ReadOnly = True
        Me.QuestionsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.QuestionsGrid.Size = New System.Drawing.Size(1235, 512)
        Me.QuestionsGrid.TabIndex = 18
        '
        'UploadButton
        '
        Me.UploadButton.BackColor = System.Drawing.Color.DodgerBlue
        Me.UploadButton.Enabled = False
        Me.UploadButton.Font = New System.Drawing.Font("Edwardian Script ITC", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UploadButton.ForeColor = System.Drawing.Color.Yellow
        Me.UploadButton.Location = New System.Drawing.Point(659, 12)
        Me.UploadButton.Name = "UploadButton"
        Me.UploadButton.Size = New System.Drawing.Size(288, 45)
        Me.UploadButton.TabIndex = 37
        Me.UploadButton.Text = "Upload Modified Questions Online"
        Me.UploadButton.UseVisualStyleBackColor = False
        '
        'UploadWorker
        '
        '
        'QuestionsGroup
        '
        Me.QuestionsGroup.Controls.Add(Me.UploadStatusLabel)
        Me.QuestionsGroup.Controls.Add(Me.InfoLabel)
        Me.QuestionsGroup.Controls.Add(Me.QuestionsGrid)
        Me.QuestionsGroup.Font = New System.Drawing.Font("Edwardian Script ITC", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuestionsGroup.Location = New System.Drawing.Point(12, 57)
        Me.QuestionsGroup.Name = "QuestionsGroup"
        Me.QuestionsGroup.Size = New System.Drawing.Size(1247, 541)
        Me.QuestionsGroup.TabIndex = 36
        Me.QuestionsGroup.TabStop = False
        '
        'Sizer1
        '
        Me.Sizer1.SetAutoResize(Me, True)
        '
        'Sizer2
        '
        Me.Sizer2.SetAutoResize(Me, True)
        '
        'UploadModifiedQuestionOnlineForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1271, 623)
        Me.Controls.Add(Me.LoadModifiedQuestionsButton)
        Me.Controls.Add(Me.UploadButton)
        Me.Controls.Add(Me.QuestionsGroup)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "UploadModifiedQuestionOnlineForm"
        Me.Text = "Upload Modified Question Online"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Sizer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sizer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuestionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.QuestionsGroup.ResumeLayout(False)
        Me.QuestionsGroup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Sizer1 As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents Sizer2 As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents UploadStatusLabel As System.Windows.Forms.Label
    Friend WithEvents LoadModifiedQuestionsButton As System.Windows.Forms.Button
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents QuestionsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents UploadButton As System.Windows.Forms.Button
    Friend WithEvents UploadWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents QuestionsGroup As System.Windows.Forms.GroupBox
End Class
