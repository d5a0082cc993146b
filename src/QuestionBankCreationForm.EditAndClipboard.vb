' Handles the edit, paste and font controls of the question bank form. The Edit button checks that
' all five selection combos have a choice, maps the chosen question type to a section key kept in
' Me.Tag, and then unlocks only that section's inputs while switching the button bar into editing
' mode. Entering the multiple-choice question box or one of the four answer boxes records a paste
' target in _maxQuestions. RefreshTimer then polls the clipboard, writes its text into that
' target, clears the clipboard and tabs onward, so the target field and the timer work as a pair.
' Three combos each choose among three font families for the question box, the grid rows and the
' first two answer boxes.
Partial Public Class QuestionBankCreationForm
    Inherits Form

    Private Sub ValidateSelectionsAndApply(sender As System.Object, e As System.EventArgs) Handles EditButton.Click

        ' If any of the five combos has SelectedIndex -1 (nothing chosen), the edit stops before
        ' Tag or any control changes, and focus returns to the first combo.
        If UniversityNameComboBox.SelectedIndex < 0 Or CourseNameComboBox.SelectedIndex < 0 Or SubjectNameComboBox.SelectedIndex < 0 Or LessonComboBox.SelectedIndex < 0 Or QuestionTypeComboBox.SelectedIndex < 0 Then
            MsgBox(App.StringTable.ReadString(108083), MsgBoxStyle.Exclamation, App.Database.DialogTitle)
            UniversityNameComboBox.Focus()
            Exit Sub
        End If

        ' Maps the displayed question type, trimmed, to a section key stored in Me.Tag, which the
        ' branch below reads. If the text matches none of the five entries, Tag keeps its earlier
        ' value and the branch below follows that value.
        If QuestionTypeComboBox.Text.Trim = App.StringTable.ReadString(73811) Then
            Me.Tag = App.StringTable.ReadString(109202)
        ElseIf QuestionTypeComboBox.Text.Trim = App.StringTable.ReadString(73842) Then
            Me.Tag = App.StringTable.ReadString(109255)
        ElseIf QuestionTypeComboBox.Text.Trim = App.StringTable.ReadString(107933) Then
            Me.Tag = App.StringTable.ReadString(109298)
        ElseIf QuestionTypeComboBox.Text.Trim = App.StringTable.ReadString(73863) Then
            Me.Tag = App.StringTable.ReadString(109353)
        ElseIf QuestionTypeComboBox.Text.Trim = App.StringTable.ReadString(73929) Then
            Me.Tag = App.StringTable.ReadString(109406)
        End If

        ' Each branch unlocks one section only, so the other sections keep whatever state they
        ' had. Text boxes get both EnableControl and ReadOnly False, so they become both enabled
        ' and writable.
        If Me.Tag = App.StringTable.ReadString(109202) Then
            App.Database.EnableControl(MultipleChoiceQuestionTextBox)
            App.Database.EnableControl(AnswerATextBox)
            App.Database.EnableControl(AnswerBTextBox)
            App.Database.EnableControl(AnswerCTextBox)
            App.Database.EnableControl(AnswerDTextBox)
            App.Database.EnableControl(ExplanationTextBox)
            App.Database.EnableControl(MultipleChoiceAnswerComboBox)
            App.Database.EnableControl(MultipleChoiceDifficultyComboBox)

            ' The level combo is enabled only while FirstSectionEnabledCheckBox is checked; if the
            ' box is unchecked, the combo stays disabled even in edit mode.
            If FirstSectionEnabledCheckBox.Checked Then
                App.Database.EnableControl(FirstSectionLevelComboBox)
            Else
                App.Database.DisableControl(FirstSectionLevelComboBox)
            End If

            FirstSectionEnabledCheckBox.Enabled = True
            FirstSectionDeleteButton.Enabled = True

            MultipleChoiceQuestionTextBox.ReadOnly = False
            AnswerATextBox.ReadOnly = False
            AnswerBTextBox.ReadOnly = False
            AnswerCTextBox.ReadOnly = False
            AnswerDTextBox.ReadOnly = False
            ExplanationTextBox.ReadOnly = False

            MultipleChoiceQuestionTextBox.Focus()

        ElseIf Me.Tag = App.StringTable.ReadString(109255) Then
            App.Database.EnableControl(SecondSectionQuestionTextBox)
            App.Database.EnableControl(TrueFalseAnswerComboBox)
            App.Database.EnableControl(TrueFalseRemarkTextBox)
            App.Database.EnableControl(TrueFalseDifficultyComboBox)

            SecondSectionEnabledCheckBox.Enabled = True
            SecondSectionDeleteButton.Enabled = True

            SecondSectionQuestionTextBox.ReadOnly = False
            TrueFalseRemarkTextBox.ReadOnly = False

            SecondSectionQuestionTextBox.Focus()


        ElseIf Me.Tag = App.StringTable.ReadString(109298) Then
            App.Database.EnableControl(FourthSectionQuestionTextBox)
            App.Database.EnableControl(FourthSectionAnswerTextBox)
            App.Database.EnableControl(FourthSectionHintTextBox)
            App.Database.EnableControl(FillInTheBlanksDifficultyComboBox)

            FourthSectionEnabledCheckBox.Enabled = True

            FourthSectionQuestionTextBox.ReadOnly = False
            FourthSectionAnswerTextBox.ReadOnly = False
            FourthSectionHintTextBox.ReadOnly = False
            FourthSectionDeleteButton.Enabled = True


            FourthSectionQuestionTextBox.Focus()


        ElseIf Me.Tag = App.StringTable.ReadString(109353) Then
            App.Database.EnableControl(MatchingColumnQuestionTextBox)
            App.Database.EnableControl(MatchingColumnAnswerTextBox)
            App.Database.EnableControl(MatchingColumnRemarkTextBox)
            App.Database.EnableControl(MatchingColumnDifficultyComboBox)

            MatchingColumnSelectedInExamCheckBox.Enabled = True
            ThirdSectionDeleteButton.Enabled = True

            MatchingColumnQuestionTextBox.ReadOnly = False
            MatchingColumnAnswerTextBox.ReadOnly = False
            MatchingColumnRemarkTextBox.ReadOnly = False


            MatchingColumnQuestionTextBox.Focus()


        ElseIf Me.Tag = App.StringTable.ReadString(109406) Then

            App.Database.EnableControl(FifthSectionQuestionTextBox)
            App.Database.EnableControl(FifthSectionAnswerTextBox)
            App.Database.EnableControl(DescriptiveTypeDifficultyComboBox)

            DescriptiveCheckBox.Enabled = True
            FifthSectionDeleteButton.Enabled = True
            FifthSectionQuestionTextBox.ReadOnly = False

            ' This runs after EnableControl on the same box, so the answer box ends up with
            ' Enabled False and only the question text becomes writable.
            FifthSectionAnswerTextBox.Enabled = False

            FifthSectionQuestionTextBox.Focus()

        End If

        ' Puts the button bar in edit mode: Add, Edit and Delete are off and Create and Clear are
        ' on, so the next step is saving or clearing the unlocked section.
        AddButton.Enabled = False
        CreateButton.Enabled = True

        EditButton.Enabled = False
        DeleteButton.Enabled = False
        CreateButton.Enabled = True
        ClearButton.Enabled = True

    End Sub

    Private Sub ShowAllQuestionsButton_Click(sender As System.Object, e As System.EventArgs) Handles ShowAllQuestionsButton.Click
        ShowSelectedQuestionGroup()
        ' The lesson ID is set after ShowSelectedQuestionGroup and before the five loads, so each
        ' select call sees the lesson chosen now.
        _questionBank.propLessonID = LessonComboBox.SelectedValue
        Dim multipleChoiceLoaded = _questionBank.selectMultipleChoiceQuestionsOfTheLession()
        Dim trueFalseLoaded = _questionBank.selectTrueFalseQuestionsOfTheLession
        Dim fillInTheBlanksLoaded = _questionBank.selectFillInTheBlanksQuestionsOfTheLession()
        Dim matchingColumnsLoaded = _questionBank.selectMatchingColumnsQuestionsOfTheLession()
        Dim descriptiveLoaded = _questionBank.selectDescriptiveTypeQuestionsOfTheLession()
        ' _currentIndex goes back to 0 after the five loads.
        _currentIndex = 0
    End Sub

    Private Sub SetPasteTargetQuestion(sender As System.Object, e As System.EventArgs) Handles MultipleChoiceQuestionTextBox.Enter
        ' _maxQuestions picks the field the next paste fills: 0 is the keyword box with the full
        ' split when SecondOptionCheckBox is checked, and 1 to 4 are the single fields.
        _maxQuestions = 0
    End Sub

    ''' <summary>
    ''' Like the question box, each answer box claims the next paste when it gains focus. The paste
    ''' handler tabs forward after filling a box, so a run of boxes in tab order can be filled from
    ''' successive clipboard copies.
    ''' </summary>
    Private Sub SetPasteTargetAnswerOne(sender As System.Object, e As System.EventArgs) Handles AnswerATextBox.Enter
        _maxQuestions = 1
    End Sub

    Private Sub SetPasteTargetAnswerTwo(sender As System.Object, e As System.EventArgs) Handles AnswerBTextBox.Enter
        _maxQuestions = 2
    End Sub

    Private Sub SetPasteTargetAnswerThree(sender As System.Object, e As System.EventArgs) Handles AnswerCTextBox.Enter
        _maxQuestions = 3
    End Sub

    Private Sub SetPasteTargetAnswerFour(sender As System.Object, e As System.EventArgs) Handles AnswerDTextBox.Enter
        _maxQuestions = 4
    End Sub

    Private Sub UpdateEnabledFromCheckbox(sender As System.Object, e As System.EventArgs)
        ' Mirrors the check box onto QuestionTextsComboBox.Enabled, so the combo is enabled
        ' exactly while FillBlanksSwitchCheckBox is checked.
        If FillBlanksSwitchCheckBox.Checked Then
            QuestionTextsComboBox.Enabled = True
        Else
            QuestionTextsComboBox.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Polls on every RefreshTimer tick and does nothing unless the clipboard holds text. Each
    ''' successful paste clears the clipboard, so the same text is not pasted again on the next
    ''' tick. Any exception is swallowed, so a failed parse leaves the fields filled only as far as
    ''' it got.
    ''' </summary>
    Private Sub PasteFromClipboard(sender As System.Object, e As System.EventArgs) Handles RefreshTimer.Tick
        Try
            Dim ClipboardText As String

            If Clipboard.ContainsText Then
                Select Case _maxQuestions
                    Case 0
                        MultipleChoiceQuestionTextBox.Focus()

                        If SecondOptionCheckBox.Checked Then
                            ClipboardText = Clipboard.GetText.Trim
                            ' Splits the clipboard text on markers from the string table. InStr is
                            ' 1-based, so with a marker at position 20, Left keeps 18 characters,
                            ' dropping the one just before the marker, and Mid resumes at 23,
                            ' three characters on from the marker start. If a marker is missing,
                            ' InStr gives 0, Left gets a length of -2 and throws, the outer Catch
                            ' ignores it, and the clipboard is left uncleared.
                            MultipleChoiceQuestionTextBox.Text = Microsoft.VisualBasic.Left(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109494)) - 2).Trim
                            ClipboardText = Microsoft.VisualBasic.Mid(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109494)) + 3).Trim

                            ' The same cut repeats for answers A, B and C, each one consuming the
                            ' text up to the next marker.
                            AnswerATextBox.Text = Microsoft.VisualBasic.Left(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109499)) - 2).Trim
                            ClipboardText = Microsoft.VisualBasic.Mid(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109499)) + 3).Trim

                            AnswerBTextBox.Text = Microsoft.VisualBasic.Left(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109504)) - 2).Trim
                            ClipboardText = Microsoft.VisualBasic.Mid(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109504)) + 3).Trim

                            AnswerCTextBox.Text = Microsoft.VisualBasic.Left(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109509)) - 2).Trim
                            ClipboardText = Microsoft.VisualBasic.Mid(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109509)) + 3).Trim

                            ' Four alternative markers can end answer D, and the first one found
                            ' in this order fixes the text of MultipleChoiceAnswerComboBox. Here
                            ' Left subtracts only 1, so the character just before the marker is
                            ' kept. If none is found, answer D and the answer combo keep their old
                            ' text and the whole remainder goes to the explanation.
                            If InStr(ClipboardText, App.StringTable.ReadString(109514)) > 0 Then
                                AnswerDTextBox.Text = Microsoft.VisualBasic.Left(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109514)) - 1).Trim
                                ClipboardText = Microsoft.VisualBasic.Mid(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109514)) + 3).Trim
                                MultipleChoiceAnswerComboBox.Text = App.StringTable.ReadString(61450)

                            ElseIf InStr(ClipboardText, App.StringTable.ReadString(109521)) > 0 Then
                                AnswerDTextBox.Text = Microsoft.VisualBasic.Left(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109521)) - 1).Trim
                                ClipboardText = Microsoft.VisualBasic.Mid(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109521)) + 3).Trim
                                MultipleChoiceAnswerComboBox.Text = App.StringTable.ReadString(61453)

                            ElseIf InStr(ClipboardText, App.StringTable.ReadString(109528)) > 0 Then
                                AnswerDTextBox.Text = Microsoft.VisualBasic.Left(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109528)) - 1).Trim
                                ClipboardText = Microsoft.VisualBasic.Mid(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109528)) + 3).Trim
                                MultipleChoiceAnswerComboBox.Text = App.StringTable.ReadString(61456)

                            ElseIf InStr(ClipboardText, App.StringTable.ReadString(109535)) > 0 Then
                                AnswerDTextBox.Text = Microsoft.VisualBasic.Left(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109535)) - 1).Trim
                                ClipboardText = Microsoft.VisualBasic.Mid(ClipboardText, InStr(ClipboardText, App.StringTable.ReadString(109535)) + 3).Trim
                                MultipleChoiceAnswerComboBox.Text = App.StringTable.ReadString(61459)

                            End If

                            ' Whatever follows the last marker consumed becomes the explanation.
                            ExplanationTextBox.Text = ClipboardText.Trim

                            Clipboard.Clear()
                            ' Setting SelectedIndex to 0 throws when the difficulty combo has no
                            ' items; the empty Catch lets the paste finish anyway.
                            Try
                                MultipleChoiceDifficultyComboBox.SelectedIndex = 0
                            Catch ex As Exception
                            End Try
                            ExplanationTextBox.Focus()
                        Else
                            ' Without the split option, the whole clipboard text goes into the
                            ' question box untrimmed. ProcessTabKey(True) then moves focus to the
                            ' next control in tab order, and if that is an answer box, its Enter
                            ' handler changes the target.
                            MultipleChoiceQuestionTextBox.Text = Clipboard.GetText
                            Me.ProcessTabKey(True)
                            Clipboard.Clear()
                        End If

                    Case 1
                        AnswerATextBox.Focus()
                        AnswerATextBox.Text = Clipboard.GetText
                        Me.ProcessTabKey(True)
                        Clipboard.Clear()

                    Case 2
                        AnswerBTextBox.Focus()
                        AnswerBTextBox.Text = Clipboard.GetText
                        Me.ProcessTabKey(True)
                        Clipboard.Clear()

                    Case 3
                        AnswerCTextBox.Focus()
                        AnswerCTextBox.Text = Clipboard.GetText
                        Me.ProcessTabKey(True)
                        Clipboard.Clear()

                    Case 4
                        AnswerDTextBox.Focus()
                        AnswerDTextBox.Text = Clipboard.GetText
                        Me.ProcessTabKey(True)
                        Clipboard.Clear()

                    ' Case 5 fills the answer combo and then sets the target to -1. Case Else
                    ' keeps it at -1, so pasting stops until an Enter handler sets a new target.
                    Case 5
                        MultipleChoiceAnswerComboBox.Focus()
                        MultipleChoiceAnswerComboBox.Text = Clipboard.GetText
                        Me.ProcessTabKey(True)
                        Clipboard.Clear()

                        _maxQuestions = -1
                    Case Else
                        _maxQuestions = -1
                End Select
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ApplyQuestionFontSize(sender As System.Object, e As System.EventArgs) Handles ModuleComboBox.SelectedIndexChanged
        ' Indexes 0, 1 and 2 each pick one of three font families from the string table, giving
        ' the question box 18 point and the grid rows 14 point. Any other index, such as -1 with
        ' no selection, leaves both fonts as they are.
        If ModuleComboBox.SelectedIndex = 0 Then
            MultipleChoiceQuestionTextBox.Font = New Font(App.StringTable.ReadString(46841), 18)
            QuestionsGrid.RowsDefaultCellStyle.Font = New Font(App.StringTable.ReadString(46841), 14)
        ElseIf ModuleComboBox.SelectedIndex = 1 Then
            MultipleChoiceQuestionTextBox.Font = New Font(App.StringTable.ReadString(104155), 18)
            QuestionsGrid.RowsDefaultCellStyle.Font = New Font(App.StringTable.ReadString(104155), 14)
        ElseIf ModuleComboBox.SelectedIndex = 2 Then
            MultipleChoiceQuestionTextBox.Font = New Font(App.StringTable.ReadString(109542), 18)
            QuestionsGrid.RowsDefaultCellStyle.Font = New Font(App.StringTable.ReadString(109542), 14)
        End If

    End Sub

    Private Sub ApplyOptionFontSize(sender As System.Object, e As System.EventArgs) Handles CategoryComboBox.SelectedIndexChanged
        ' Uses the same three-way font choice at 18 point, applied only to AnswerATextBox.
        If CategoryComboBox.SelectedIndex = 0 Then
            AnswerATextBox.Font = New Font(App.StringTable.ReadString(46841), 18)
        ElseIf CategoryComboBox.SelectedIndex = 1 Then
            AnswerATextBox.Font = New Font(App.StringTable.ReadString(104155), 18)
        ElseIf CategoryComboBox.SelectedIndex = 2 Then
            AnswerATextBox.Font = New Font(App.StringTable.ReadString(109542), 18)
        End If
    End Sub

    Private Sub ApplyAnswerFontSize(sender As System.Object, e As System.EventArgs) Handles LevelComboBox.SelectedIndexChanged
        ' Uses the same three-way font choice at 18 point, applied only to AnswerBTextBox.
        If LevelComboBox.SelectedIndex = 0 Then
            AnswerBTextBox.Font = New Font(App.StringTable.ReadString(46841), 18)
        ElseIf LevelComboBox.SelectedIndex = 1 Then
            AnswerBTextBox.Font = New Font(App.StringTable.ReadString(104155), 18)
        ElseIf LevelComboBox.SelectedIndex = 2 Then
            AnswerBTextBox.Font = New Font(App.StringTable.ReadString(109542), 18)
        End If
    End Sub
End Class
