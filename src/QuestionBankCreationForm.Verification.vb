Imports App

''' <summary>
''' The form as the verification workspace: the questions the verification settings ask for, and a
''' status list that sets the shown question's verification status.
''' </summary>
Partial Public Class QuestionBankCreationForm

    Friend WithEvents VerificationStatusComboBox As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 160}
    Friend WithEvents VerificationDescriptionTextBox As New TextBox With {.Width = 300}
    Friend WithEvents SetVerificationStatusButton As New Button With {.Text = "Set status", .AutoSize = True}

    ''' <summary>
    ''' Loads the multiple-choice questions of the chosen lessons whose status the verification setting
    ''' asks for (not verified, verified, partially verified), and shows the first; False when no lesson is chosen.
    ''' </summary>
    Public Function LoadQuestionsForVerification() As Boolean
        If VerificationStatusComboBox.Items.Count = 0 Then
            VerificationStatusComboBox.Items.AddRange({"Not verified", "Verified", "Partially verified"})
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .AutoSize = True}
            bar.Controls.AddRange({New Label With {.Text = "Verification status", .AutoSize = True}, VerificationStatusComboBox, VerificationDescriptionTextBox, SetVerificationStatusButton})
            Controls.Add(bar)
        End If
        Dim settings = VerificationSettingsForm.LoadSettings()
        _questionBank.propLessionsIDList = settings("LearningLessionsIDList").ToString
        If _questionBank.propLessionsIDList.Trim.Length = 0 Then
            MsgBox("Choose the lessons to verify in the verification settings", MsgBoxStyle.Information, Database.DialogTitle)
            Return False
        End If
        Select Case CInt(Val(settings("ShowQuestions").ToString))
            Case 1
                _questionBank.selectVerifiedMultipleChoiceQuestionsForSpecifiedLessionsIDList()
            Case 2
                _questionBank.selectPartiallyVerifiedMultipleChoiceQuestionsForSpecifiedLessionsIDList()
            Case Else
                _questionBank.selectNotVerifiedMultipleChoiceQuestionsForSpecifiedLessionsIDList()
        End Select
        _currentIndex = 0
        ValidateAndLoadNextQuestion()
        Return True
    End Function

    ''' <summary>Start verification is disabled only while the workspace is open.</summary>
    Private Sub QuestionBankCreationForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        My.Forms.MDIParentFormNew.StartVerificationRibbonButton.Enabled = True
    End Sub

    Private Sub SetVerificationStatusButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetVerificationStatusButton.Click
        If VerificationStatusComboBox.SelectedIndex < 0 Then
            MsgBox("Choose a verification status", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Exit Sub
        End If
        _questionBank.propVerificationStatus = VerificationStatusComboBox.SelectedIndex
        _questionBank.propVerificationStatusDescription = VerificationDescriptionTextBox.Text.Trim
        _questionBank.propDifficultyLevel = ValueOf(MultipleChoiceDifficultyComboBox)
        If _questionBank.UpdateVerificationStatusMultipleChoiceQuestion() Then
            MsgBox("Verification status saved", MsgBoxStyle.Information, Database.DialogTitle)
        Else
            MsgBox("Verification status not saved", MsgBoxStyle.Exclamation, Database.DialogTitle)
        End If
    End Sub

End Class
