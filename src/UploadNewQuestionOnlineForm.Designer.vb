<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UploadNewQuestionOnlineForm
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
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UploadNewQuestionOnlineForm))
        Me.SizerLight = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.QuestionsGroupBox = New System.Windows.Forms.GroupBox()
        Me.UploadButton = New System.Windows.Forms.Button()
        Me.QuestionsGrid = New System.Windows.Forms.DataGridView()
        Me.HintLabel = New System.Windows.Forms.Label()
        Me.LoadButton = New System.Windows.Forms.Button()
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.UploadWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.SizerLight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.QuestionsGroupBox.SuspendLayout()
        CType(Me.QuestionsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'QuestionsGroupBox
        '
        Me.QuestionsGroupBox.Controls.Add(Me.StatusLabel)
        Me.QuestionsGroupBox.Controls.Add(Me.HintLabel)
        Me.QuestionsGroupBox.Controls.Add(Me.QuestionsGrid)
        Me.QuestionsGroupBox.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuestionsGroupBox.Location = New System.Drawing.Point(12, 57)
        Me.QuestionsGroupBox.Name = "GroupBox2"
        Me.QuestionsGroupBox.Size = New System.Drawing.Size(1247, 541)
        Me.QuestionsGroupBox.TabIndex = 18
        Me.QuestionsGroupBox.TabStop = False
        '
        'UploadButton
        '
        Me.UploadButton.BackColor = System.Drawing.Color.DodgerBlue
        Me.UploadButton.Enabled = False
        Me.UploadButton.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UploadButton.ForeColor = System.Drawing.Color.Yellow
        Me.UploadButton.Location = New System.Drawing.Point(659, 12)
        Me.UploadButton.Name = "BtnOnlineUploadNewQuestions"
        Me.UploadButton.Size = New System.Drawing.Size(288, 45)
        Me.UploadButton.TabIndex = 34
        Me.UploadButton.Text = "Upload Questions (Online)"
        Me.UploadButton.UseVisualStyleBackColor = False
        '
        'QuestionsGrid
        '
        Me.QuestionsGrid.AllowUserToAddRows = False
        Me.QuestionsGrid.AllowUserToDeleteRows = False
        Me.QuestionsGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Blue
        Me.QuestionsGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.QuestionsGrid.BackgroundColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuestionsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.QuestionsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.QuestionsGrid.DefaultCellStyle = DataGridViewCellStyle13
        Me.QuestionsGrid.Location = New System.Drawing.Point(6, 19)
        Me.QuestionsGrid.MultiSelect = False
        Me.QuestionsGrid.Name = "DGNewQuestionsToUploadOnlineList"
        Me.QuestionsGrid.ReadOnly = True
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.QuestionsGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.QuestionsGrid.RowHeadersWidth = 40
        DataGridViewCellStyle15.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Blue
        Me.QuestionsGrid.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.QuestionsGrid.RowTemplate.ReadOnly = True
        Me.QuestionsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.QuestionsGrid.Size = New System.Drawing.Size(1235, 512)
        Me.QuestionsGrid.TabIndex = 18
        '
        'HintLabel
        '
        Me.HintLabel.AutoSize = True
        Me.HintLabel.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HintLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.HintLabel.Location = New System.Drawing.Point(15, -3)
        Me.HintLabel.Name = "Label8"
        Me.HintLabel.Size = New System.Drawing.Size(243, 17)
        Me.HintLabel.TabIndex = 36
        Me.HintLabel.Text = "Record(s) Ready To Be Uploaded"
        '
        'LoadButton
        '
        Me.LoadButton.BackColor = System.Drawing.Color.DodgerBlue
        Me.LoadButton.Font = New System.Drawing.Font("MS Reference Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoadButton.ForeColor = System.Drawing.Color.Yellow
        Me.LoadButton.Location = New System.Drawing.Point(365, 12)
        Me.LoadButton.Name = "BtnLoadNewQuestionsToUpload"
        Me.LoadButton.Size = New System.Drawing.Size(288, 45)
        Me.LoadButton.TabIndex = 35
        Me.LoadButton.Text = "View Questions To Upload"
        Me.LoadButton.UseVisualStyleBackColor = False
        '
        'StatusLabel
        '
        Me.StatusLabel.AutoSize = True
        Me.StatusLabel.Font = New System.Drawing.Font("MS Reference Sans Serif", 45.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.ForeColor = System.Drawing.Color.Blue
        Me.StatusLabel.Location = New System.Drawing.Point(17, 251)
        Me.StatusLabel.Name = "LabelUploadStatus"
        Me.StatusLabel.Size = New System.Drawing.Size(1023, 69)
        Me.StatusLabel.TabIndex = 37
        Me.StatusLabel.Text = "So Far, So Good Uploaded :D ->> "
        '
        'UploadWorker
        '
        '
        'UploadNewQuestionOnlineForm
        '
        Me.SizerLight.SetAutoResize(Me, True)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1271, 623)
        Me.Controls.Add(Me.LoadButton)
        Me.Controls.Add(Me.UploadButton)
        Me.Controls.Add(Me.QuestionsGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "UploadNewQuestionOnlineForm"
        Me.Text = "Upload Newly Recorded Questions Online"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.SizerLight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.QuestionsGroupBox.ResumeLayout(False)
        Me.QuestionsGroupBox.PerformLayout()
        CType(Me.QuestionsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SizerLight As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents QuestionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents QuestionsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents UploadButton As System.Windows.Forms.Button
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents LoadButton As System.Windows.Forms.Button
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents UploadWorker As System.ComponentModel.BackgroundWorker
End Class
