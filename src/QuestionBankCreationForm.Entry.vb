Imports App

''' <summary>
''' What the form's parts call and nothing held: copying the entered question into the data class,
''' the similar-question grid, the first-question, search and delete buttons, and the lists that fill
''' when the one before them changes.
''' </summary>
Partial Public Class QuestionBankCreationForm

    ''' <summary>
    ''' SelectedValue is Nothing when nothing is chosen. Convert.ToString turns that into an empty
    ''' string, and Val turns that into 0. Val reads leading digits only, so a value of 7 gives 7,
    ''' and "12ab" gives 12. CInt rounds a fraction to the nearest even number and throws on values
    ''' beyond the Integer range.
    ''' </summary>
    Private Shared Function ValueOf(ByVal list As ComboBox) As Integer
        Return CInt(Val(Convert.ToString(list.SelectedValue)))
    End Function

    ''' <summary>The exam chosen for a question when its "used in a university exam" box is ticked, else 0.</summary>
    Private Shared Function ExamOf(ByVal used As CheckBox, ByVal exams As ComboBox) As Integer
        ' An unticked box gives 0 whatever the exam combo shows.
        Return If(used.Checked, ValueOf(exams), 0)
    End Function

    ''' <summary>
    ''' Copies the open section's question, answers, remark, languages, difficulty, university exam and
    ''' lesson into the data class before it is inserted or updated.
    ''' </summary>
    Private Sub CopyEntryToQuestionBank()
        ' The lesson ID is set for every type. If the type text matches none of the five entries,
        ' this is the only property that changes, and all others keep their earlier values.
        _questionBank.propLessonID = ValueOf(LessonComboBox)
        ' These are the same five string-table entries that ValidateSelectionsAndApply and
        ' DeleteButton_Click compare against. Changing one entry means changing it in all three
        ' places.
        Dim kind As String = QuestionTypeComboBox.Text.Trim
        If kind = StringTable.ReadString(73811) Then
            _questionBank.propMultipleChoiceQuestion = MultipleChoiceQuestionTextBox.Text.Trim
            _questionBank.propAnswerA = AnswerATextBox.Text.Trim
            _questionBank.propAnswerB = AnswerBTextBox.Text.Trim
            _questionBank.propAnswerC = AnswerCTextBox.Text.Trim
            _questionBank.propAnswerD = AnswerDTextBox.Text.Trim
            ' The correct answer is taken from the combo's text, not its value. Text set by
            ' PasteFromClipboard from the answer markers is therefore stored as it stands.
            _questionBank.propCorrectAnswer = MultipleChoiceAnswerComboBox.Text.Trim
            _questionBank.propRemark = ExplanationTextBox.Text.Trim
            _questionBank.propQuestionLanguageID = ValueOf(ModuleComboBox)
            _questionBank.propAnswerALanguageID = ValueOf(CategoryComboBox)
            _questionBank.propAnswerBLanguageID = ValueOf(LevelComboBox)
            _questionBank.propAnswerCLanguageID = ValueOf(StatusComboBox)
            _questionBank.propAnswerDLanguageID = ValueOf(ChoicesFontSizeComboBox)
            _questionBank.propRemarkLanguageID = ValueOf(HintFontSizeComboBox)
            _questionBank.propDifficultyLevel = ValueOf(MultipleChoiceDifficultyComboBox)
            _questionBank.propUniversityExamID = ExamOf(FirstSectionEnabledCheckBox, FirstSectionLevelComboBox)
        ElseIf kind = StringTable.ReadString(73842) Then
            _questionBank.propTrueFalseQuestion = SecondSectionQuestionTextBox.Text.Trim
            ' Index 0 stores a fixed string-table text instead of the text shown. Any other index,
            ' or typed text with index -1, stores the trimmed text.
            _questionBank.propCorrectAnswer = If(TrueFalseAnswerComboBox.SelectedIndex = 0, StringTable.ReadString(107927), TrueFalseAnswerComboBox.Text.Trim)
            _questionBank.propRemark = TrueFalseRemarkTextBox.Text.Trim
            _questionBank.propQuestionLanguageID = ValueOf(TrueFalseModuleComboBox)
            _questionBank.propRemarkLanguageID = ValueOf(TrueFalseFontSizeComboBox)
            _questionBank.propDifficultyLevel = ValueOf(TrueFalseDifficultyComboBox)
            _questionBank.propUniversityExamID = ExamOf(SecondSectionEnabledCheckBox, SecondSectionSubjectComboBox)
        ElseIf kind = StringTable.ReadString(107933) Then
            _questionBank.propFillInTheBlankQuestion = FourthSectionQuestionTextBox.Text.Trim
            _questionBank.propBlankAnswer = FourthSectionAnswerTextBox.Text.Trim
            _questionBank.propRemark = FourthSectionHintTextBox.Text.Trim
            _questionBank.propQuestionLanguageID = ValueOf(FillInTheBlanksModuleComboBox)
            _questionBank.propBlankAnswerLanguageID = ValueOf(FillInTheBlanksTypeComboBox)
            _questionBank.propRemarkLanguageID = ValueOf(FillInTheBlanksFontSizeComboBox)
            _questionBank.propDifficultyLevel = ValueOf(FillInTheBlanksDifficultyComboBox)
            _questionBank.propUniversityExamID = ExamOf(FourthSectionEnabledCheckBox, FourthSectionLevelComboBox)
        ElseIf kind = StringTable.ReadString(73863) Then
            _questionBank.propMatchingColumnQuestion = MatchingColumnQuestionTextBox.Text.Trim
            _questionBank.propMatchingAnswer = MatchingColumnAnswerTextBox.Text.Trim
            _questionBank.propRemark = MatchingColumnRemarkTextBox.Text.Trim
            _questionBank.propQuestionLanguageID = ValueOf(MatchingModuleComboBox)
            _questionBank.propMatchingAnswerLanguageID = ValueOf(MatchingColumnsTypeComboBox)
            _questionBank.propRemarkLanguageID = ValueOf(MatchingFontSizeComboBox)
            _questionBank.propDifficultyLevel = ValueOf(MatchingColumnDifficultyComboBox)
            _questionBank.propUniversityExamID = ExamOf(MatchingColumnSelectedInExamCheckBox, MatchingColumnUniversityExamComboBox)
        ElseIf kind = StringTable.ReadString(73929) Then
            _questionBank.propDescriptiveQuestion = FifthSectionQuestionTextBox.Text.Trim
            _questionBank.propDescriptiveAnswer = FifthSectionAnswerTextBox.Text.Trim
            ' Descriptive questions have no remark box, so the remark is cleared here. Without
            ' this, a remark left by an earlier type would be carried over. propRemarkLanguageID
            ' is not set here and keeps its last value.
            _questionBank.propRemark = ""
            _questionBank.propQuestionLanguageID = ValueOf(DescriptiveModuleComboBox)
            _questionBank.propDescriptiveAnswerLanguageID = ValueOf(DescriptiveAnswerTypeComboBox)
            _questionBank.propDifficultyLevel = ValueOf(DescriptiveTypeDifficultyComboBox)
            _questionBank.propUniversityExamID = ExamOf(DescriptiveCheckBox, DescriptiveCountComboBox)
        End If
    End Sub

    ''' <summary>
    ''' Lists the stored multiple-choice questions that share the most words with the question typed,
    ''' at most as many as the number box says, then loads the lesson's questions back.
    ''' </summary>
    Private Sub RefreshQuestionGrid()
        ' The question is upper-cased, split on spaces, commas, periods and question marks, and
        ' reduced to distinct words. For example, "What is a cell? A cell." becomes WHAT, IS, A,
        ' CELL. Empty text yields no words, so every row scores 0 and the grid ends up empty.
        Dim words = MultipleChoiceQuestionTextBox.Text.ToUpper.Split({" "c, ","c, "."c, "?"c}, StringSplitOptions.RemoveEmptyEntries).Distinct.ToList()
        ' This call must come before the table read below, because that read takes its rows from
        ' the MULTIPLECHOICEQUESTION table in Database.DataSet.
        _questionBank.selectSimilarMultipleChoiceQuestions()
        ' Matched counts the words that occur anywhere inside the upper-cased stored question,
        ' including inside longer words. With WHAT, IS, A, CELL, "What is DNA" scores 3, because A
        ' is found in WHAT. Rows scoring 0 are dropped. OrderByDescending keeps table order among
        ' ties, and Take uses the number box, where blank means 0.
        Dim similar = Database.DataSet.Tables("MULTIPLECHOICEQUESTION").Rows.Cast(Of DataRow) _
            .Select(Function(r) New With {.ID = r("QUESTIONID"), .Question = r("QUESTION").ToString,
                                          .Matched = words.Where(Function(w) r("QUESTION").ToString.ToUpper.Contains(w)).Count()}) _
            .Where(Function(q) q.Matched > 0).OrderByDescending(Function(q) q.Matched) _
            .Take(CInt(Val(MaxQuestionsTextBox.Text))).ToList()
        ' The grid is cleared first, so it shows only this result and not earlier ones.
        QuestionsGrid.Rows.Clear()
        For Each q In similar
            ' Values are added by position in this order: ID, match count, question text.
            QuestionsGrid.Rows.Add(q.ID, q.Matched, q.Question)
        Next
        ' This reload runs after the rows were copied into the grid, so the grid keeps the
        ' similarity result whatever the load puts in the data set.
        _questionBank.selectMultipleChoiceQuestionsOfTheLession()
    End Sub

    Private Sub MoreButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoreButton.Click
        RefreshQuestionGrid()
    End Sub

    Private Sub AutoRefreshCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoRefreshCheckBox.CheckedChanged
        ' MoveFirstButton_Click reads this field to decide whether to rebuild the similar-question
        ' grid.
        _autoRefreshEnabled = AutoRefreshCheckBox.Checked
    End Sub

    Private Sub FirstOptionCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FirstOptionCheckBox.CheckedChanged
        RefreshTimer.Enabled = FirstOptionCheckBox.Checked
    End Sub

    Private Sub MoveFirstButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MoveFirstButton.Click
        ' The index must be reset before loading so that ValidateAndLoadNextQuestion starts from
        ' the first question.
        _currentIndex = 0
        ValidateAndLoadNextQuestion()
        ' The grid is rebuilt after the load, so its words come from whatever the load left in the
        ' question box.
        If _autoRefreshEnabled Then
            RefreshQuestionGrid()
        End If
    End Sub

    Private Sub SearchButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchButton.Click
        ' Blank or whitespace-only text does nothing.
        If SearchIdTextBox.Text.Trim.Length > 0 Then LoadQuestionById()
    End Sub

    ''' <summary>Deletes the question shown, by its type, and shows the lesson's questions again.</summary>
    Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        ' The delete follows the type text. If it matches none of the five entries, nothing is
        ' deleted, but the lesson's questions are still reloaded below.
        Dim kind As String = QuestionTypeComboBox.Text.Trim
        If kind = StringTable.ReadString(73811) Then
            _questionBank.DeleteMultipleChoiceQuestion()
        ElseIf kind = StringTable.ReadString(73842) Then
            _questionBank.DeleteTrueFalseQuestion()
        ElseIf kind = StringTable.ReadString(107933) Then
            _questionBank.DeleteFillInTheBlanksQuestion()
        ElseIf kind = StringTable.ReadString(73863) Then
            _questionBank.DeleteMatchingColumnsQuestion()
        ElseIf kind = StringTable.ReadString(73929) Then
            _questionBank.DeleteDescriptiveTypeQuestion()
        End If
        ' The lesson's questions are reloaded after the delete and before
        ' ValidateAndLoadNextQuestion. The next question shown then comes from the list without
        ' the deleted one.
        LoadQuestionsForLesson(sender, e)
        ValidateAndLoadNextQuestion()
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires on user choice, not when code sets the selection. Rebinding
    ''' the lists below therefore does not start this chain again.
    ''' </summary>
    Private Sub UniversityNameComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles UniversityNameComboBox.SelectionChangeCommitted
        BindCourses()
    End Sub

    Private Sub CourseNameComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CourseNameComboBox.SelectionChangeCommitted
        ' Changing the course refreshes both the subject list and the university exam lists that
        ' ExamOf reads.
        BindSubjects()
        BindUniversityExams()
    End Sub

    Private Sub SubjectNameComboBox_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles SubjectNameComboBox.SelectionChangeCommitted
        ' Changing the subject refreshes the lesson list and the question type list that the type
        ' checks compare against.
        BindLessons()
        BindQuestionTypes()
    End Sub

End Class
