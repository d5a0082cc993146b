''' <summary>
''' Maintains the exam name list shown in a grid, with add, edit and delete done through one shared
''' ExamMasterClass instance whose properties are set before each InsertExam, UpdateExam or
''' DeleteExam call. A grid click confirms a row, copies its id and name into that instance and
''' keeps the row index; Edit reads that row again and fills the text box. Save chooses insert or
''' update from the form's Tag, which New sets to "NEW" and Edit sets to "EDIT". Button enabling
''' enforces the order New or row selection, then Edit or Delete, then Save. Escape triggers Cancel
''' and Enter in the text box triggers Save.
''' </summary>
Public Class ExamNameMasterForm

    ''' <summary>
    ''' Shared by every handler, so propExamID and propExamName must hold the intended record before
    ''' an insert, update or delete call.
    ''' </summary>
    Dim ExamMasterClass_OBJECT As New ExamMasterClass
    ''' <summary>
    ''' Set only in the cell click handler; editing reads ExamId and ExamName from the grid at this
    ''' position instead of reusing the values copied at selection.
    ''' </summary>
    Dim index As Integer

    Private Sub NewExamMasterRoutine()
        ' Only the name is copied, so an insert leaves propExamID at whatever value it last had.
        ExamMasterClass_OBJECT.propExamName = _txtExamName.Text.Trim
    End Sub
    Private Sub populateDgView()
        ' selectExams runs first so the table bound next is current; the column setup below needs
        ' ExamId and ExamName columns in that table.
        ExamMasterClass_OBJECT.selectExams()
        DGExistingExamList.AutoGenerateColumns = True
        DGExistingExamList.DataSource = App.Database.DataSet.Tables(App.StringTable.ReadString(8746))
        DGExistingExamList.Columns("ExamId").Visible = False 'the id is not dispalyed for the user to see
        'Exam  Name
        DGExistingExamList.Columns("ExamName").Visible = True
        DGExistingExamList.Columns("ExamName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        DGExistingExamList.Columns("ExamName").HeaderText = "Exam Name"
    End Sub

    Private Sub ExamNameMasterForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Idle state: only New, Cancel and Exit are usable and the text box stays disabled until
        ' New or Edit enables it.
        populateDgView()
        BtnNew.Enabled = True
        BtnCancel.Enabled = True
        BtnExit.Enabled = True
        BtnEdit.Enabled = False
        BtnDelete.Enabled = False
        BtnSave.Enabled = False
        Call App.Database.DisableControl(_txtExamName)
        BtnNew.Focus()

    End Sub

    Private Sub BtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNew.Click
        Call App.Database.EnableControl(_txtExamName)
        BtnNew.Enabled = False
        BtnSave.Enabled = True
        Me.Tag = "NEW"
        _txtExamName.Focus()
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        'reset everything
        BtnNew.Enabled = True
        BtnCancel.Enabled = True
        BtnExit.Enabled = True
        BtnEdit.Enabled = False
        BtnDelete.Enabled = False
        BtnSave.Enabled = False
        ' Restores the Load state; Tag is not reset, but Save stays disabled until New or Edit
        ' sets Tag again.
        Call App.Database.ClearInputs(Me)
        Call App.Database.DisableControl(_txtExamName)
        BtnNew.Focus()
    End Sub

    ''' <summary>
    ''' Checks the trimmed name in order: empty, shorter than three characters, then forbidden
    ''' characters. For example, "  ab " trims to "ab" with length 2 and gets the second message.
    ''' Only a name passing all three checks is copied into the shared object and saved.
    ''' </summary>
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        'Save it
        If _txtExamName.Text.Trim.Length = 0 Then
            Dim res As MsgBoxResult = MsgBox("Exam name is required", vbExclamation, App.Database.DialogTitle)
            _txtExamName.Focus()
        ElseIf _txtExamName.Text.Trim.Length < 3 Then
            Dim res As MsgBoxResult = MsgBox("Exam name must be at least 3 characters", vbExclamation, App.Database.DialogTitle)
            _txtExamName.Focus()
        Else 'seems okay
            'first check the name 
            If _txtExamName.Text.Trim Like "*[&=+<>/\%^()#!]*" Then
                ' The pattern matches any name containing at least one bracketed character, so
                ' "Math & Science" jumps to the label and is never saved.
                GoTo nononono
            Else
                Call NewExamMasterRoutine()
            End If
            ' Tag was set by New or Edit before Save became enabled; any value other than "NEW"
            ' takes the update branch.
            If Me.Tag = "NEW" Then
                If ExamMasterClass_OBJECT.InsertExam = True Then
                    'message with refresh
                    Call populateDgView()
                    MsgBox("New Exam has been successfully added to the database", vbInformation, App.Database.DialogTitle)
                    BtnNew.Enabled = True
                    BtnSave.Enabled = False
                    _txtExamName.Text = Nothing
                    Call App.Database.DisableControl(_txtExamName)
                    BtnNew.Focus()
                Else
                    MsgBox("Failed to add to database", vbExclamation, App.Database.DialogTitle)
                    _txtExamName.Focus()
                End If
            Else
                'UPDATE
                If ExamMasterClass_OBJECT.UpdateExam = True Then
                    'message with refresh
                    Call populateDgView()
                    Dim res As MsgBoxResult = MsgBox("Exam has been successfully updated", vbInformation, App.Database.DialogTitle)
                    BtnNew.Enabled = True
                    BtnSave.Enabled = False
                    _txtExamName.Text = Nothing
                    Call App.Database.DisableControl(_txtExamName)
                    BtnNew.Focus()
                Else
                    Dim res As MsgBoxResult = MsgBox("Failed to add to database", vbExclamation, App.Database.DialogTitle)
                    _txtExamName.Focus()
                End If
            End If
        End If
        ' Keeps the valid paths from falling through into the forbidden character message below.
        Exit Sub
nononono:
        Dim res1 As MsgBoxResult = MsgBox("Exam name cannot contain  & = + < > / \ %   ^ ( ) ! # ", vbExclamation, App.Database.DialogTitle)
        _txtExamName.Focus()
    End Sub

    Private Sub DGExistingExamList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGExistingExamList.CellClick
        'select record
        If e.RowIndex < 0 Then Exit Sub
        ' Header clicks give a row index of -1 and are ignored above. Confirming copies id and
        ' name so Delete can act immediately, while Save stays disabled until Edit is pressed.
        If MsgBox("Do you wish to edit this item?", vbYesNo + vbInformation, "Decide") = vbYes Then
            ExamMasterClass_OBJECT.propExamID = CInt(DGExistingExamList.Item("ExamId", e.RowIndex).Value) 'id
            ExamMasterClass_OBJECT.propExamName = DGExistingExamList.Item("ExamName", e.RowIndex).Value.ToString 'name
            BtnNew.Enabled = False
            BtnDelete.Enabled = True
            BtnEdit.Enabled = True
            BtnSave.Enabled = False
            _txtExamName.Text = Nothing
            Call App.Database.DisableControl(_txtExamName)
            index = e.RowIndex 'for utilization when edit is clicked
        End If

    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        If MsgBox("Are you sure you wish to permanently remove this record?", vbYesNo + vbInformation + vbDefaultButton2, App.Database.DialogTitle) = vbYes Then
            If ExamMasterClass_OBJECT.DeleteExam = True Then
                MsgBox("Item deleted successfully", vbInformation, App.Database.DialogTitle)
            Else
                MsgBox("Failed to deleted...Retry", vbCritical, App.Database.DialogTitle)
            End If
        End If
        ' The refresh and button reset run whether the deletion was declined, failed or succeeded,
        ' so a row must be selected again.
        Call populateDgView()
        BtnNew.Enabled = True
        BtnEdit.Enabled = False
        BtnDelete.Enabled = False
        BtnSave.Enabled = False
        Call App.Database.DisableControl(_txtExamName)
        BtnNew.Focus()
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        editing()
    End Sub

    Private Sub editing()
        ' Re-reads the id from the stored row; Tag "EDIT" then makes Save call UpdateExam with the
        ' edited name.
        ExamMasterClass_OBJECT.propExamID = CInt(DGExistingExamList.Item("ExamId", index).Value)
        Call App.Database.EnableControl(_txtExamName)
        _txtExamName.Text = DGExistingExamList.Item("ExamName", index).Value.ToString
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnDelete.Enabled = False
        BtnSave.Enabled = True
        Me.Tag = "EDIT"
        _txtExamName.Focus() 'again

    End Sub

    Private Sub BtnCancel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnCancel.KeyDown
        If (e.KeyCode = Windows.Forms.Keys.Escape) Then
            ' Escape on the Cancel button resets the form the same way a click does.
            BtnCancel.PerformClick()
        End If
    End Sub

    Private Sub ExamNameMasterForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If (e.KeyCode = Windows.Forms.Keys.Escape) Then
            BtnCancel.PerformClick()
        End If
    End Sub

    Private Sub TxtExamName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtExamName.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' PerformClick only runs the handler while the button is enabled, so Enter saves only
            ' after New or Edit.
            BtnSave.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            ' handles the escape key
            BtnCancel.PerformClick()
        End If
    End Sub
End Class
