<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm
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
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents UsernameLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LoginButton As System.Windows.Forms.Button
    Friend Shadows WithEvents CancelButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginForm))
        Me.UsernameLabel = New System.Windows.Forms.Label
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.PasswordTextBox = New System.Windows.Forms.TextBox
        Me.LoginButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.HelpLabel = New System.Windows.Forms.Label
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox
        Me.UserNameComboBox = New System.Windows.Forms.ComboBox
        Me.AutoSizer = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AutoSizer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UsernameLabel
        '
        Me.UsernameLabel.Font = New System.Drawing.Font(AppConstant.DefaultFont, 10.0!, System.Drawing.FontStyle.Bold)
        Me.UsernameLabel.Location = New System.Drawing.Point(172, 24)
        Me.UsernameLabel.Name = "UsernameLabel"
        Me.UsernameLabel.Size = New System.Drawing.Size(220, 23)
        Me.UsernameLabel.TabIndex = 0
        Me.UsernameLabel.Text = "User Name:"
        Me.UsernameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Font = New System.Drawing.Font(AppConstant.DefaultFont, 10.0!, System.Drawing.FontStyle.Bold)
        Me.PasswordLabel.Location = New System.Drawing.Point(172, 81)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(220, 23)
        Me.PasswordLabel.TabIndex = 2
        Me.PasswordLabel.Text = "Password:"
        Me.PasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Font = New System.Drawing.Font(AppConstant.DefaultFont, 10.0!, System.Drawing.FontStyle.Bold)
        Me.PasswordTextBox.Location = New System.Drawing.Point(174, 101)
        Me.PasswordTextBox.MaxLength = 50
        Me.PasswordTextBox.Name = "txtPassword"
        Me.PasswordTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.PasswordTextBox.Size = New System.Drawing.Size(220, 23)
        Me.PasswordTextBox.TabIndex = 1
        '
        'LoginButton
        '
        Me.LoginButton.Font = New System.Drawing.Font(AppConstant.DefaultFont, 10.0!, System.Drawing.FontStyle.Bold)
        Me.LoginButton.Location = New System.Drawing.Point(197, 157)
        Me.LoginButton.Name = "BtnLogin"
        Me.LoginButton.Size = New System.Drawing.Size(94, 28)
        Me.LoginButton.TabIndex = 2
        Me.LoginButton.Text = "&Login"
        '
        'CancelButton
        '
        Me.CancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelButton.Font = New System.Drawing.Font(AppConstant.DefaultFont, 10.0!, System.Drawing.FontStyle.Bold)
        Me.CancelButton.Location = New System.Drawing.Point(300, 157)
        Me.CancelButton.Name = "BtnCancel"
        Me.CancelButton.Size = New System.Drawing.Size(94, 28)
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Text = "&Cancel"
        '
        'HelpLabel
        '
        Me.HelpLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpLabel.Font = New System.Drawing.Font(AppConstant.DefaultFont, 9.0!, System.Drawing.FontStyle.Bold)
        Me.HelpLabel.ForeColor = System.Drawing.Color.Blue
        Me.HelpLabel.Location = New System.Drawing.Point(174, 127)
        Me.HelpLabel.Name = "Label1"
        Me.HelpLabel.Size = New System.Drawing.Size(220, 23)
        Me.HelpLabel.TabIndex = 4
        Me.HelpLabel.Text = "Forgot Password..."
        Me.HelpLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Image = Global.App.Resources.login
        Me.LogoPictureBox.Location = New System.Drawing.Point(0, 10)
        Me.LogoPictureBox.Name = "LogoPictureBox"
        Me.LogoPictureBox.Size = New System.Drawing.Size(164, 171)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 0
        Me.LogoPictureBox.TabStop = False
        '
        'UserNameComboBox
        '
        Me.UserNameComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UserNameComboBox.Font = New System.Drawing.Font(AppConstant.DefaultFont, 10.0!, System.Drawing.FontStyle.Bold)
        Me.UserNameComboBox.FormattingEnabled = True
        Me.UserNameComboBox.Location = New System.Drawing.Point(175, 47)
        Me.UserNameComboBox.Name = "CboUserName"
        Me.UserNameComboBox.Size = New System.Drawing.Size(219, 24)
        Me.UserNameComboBox.TabIndex = 0
        '
        'AutoSizer
        '
        Me.AutoSizer.SetAutoResize(Me, True)
        '
        'LoginForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(227, Byte), Integer), CType(CType(242, Byte), Integer))
        MyBase.CancelButton = Me.CancelButton
        Me.ClientSize = New System.Drawing.Size(401, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.UserNameComboBox)
        Me.Controls.Add(Me.HelpLabel)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.LoginButton)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.UsernameLabel)
        Me.Controls.Add(Me.LogoPictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LoginForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Please Sign In"
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AutoSizer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HelpLabel As System.Windows.Forms.Label
    Friend WithEvents UserNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AutoSizer As C1.Win.C1Sizer.C1SizerLight
End Class
