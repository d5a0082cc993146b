Imports System.Reflection

''' <summary>
''' What a test needs to drive the program's forms: the database opened once, message boxes answered
''' from the test side, and exceptions of event handlers caught.
''' </summary>
Module Ui
    Private _opened As Boolean
    Public ReadOnly Errors As New List(Of Exception)

    ''' <summary>Opens the program's connection once, through the main window's Load.</summary>
    Sub OpenDatabase()
        If _opened Then Return
        _opened = True
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
        AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
        ' The sign-in dialog is closed here; tests sign in where they need to.
        ShowMainWindow(Sub(login) login.Close())
    End Sub

    ''' <summary>
    ''' Shows the main window as the program does: its Load opens the connection and shows the sign-in dialog,
    ''' which is handed to signIn. Its Shown event then runs the expiry check, which reads the hidden end date
    ''' and stops there.
    ''' </summary>
    Sub ShowMainWindow(ByVal signIn As Action(Of Computer_Question_Bank.LoginForm))
        Try
            Answering(Sub() Computer_Question_Bank.My.MyProject.Forms.MDIParentFormNew.Show(), onForm:=
                Sub(f)
                    If TypeOf f Is Computer_Question_Bank.LoginForm Then signIn(f)
                End Sub)
        Catch stopped As InvalidCastException When stopped.StackTrace.Contains("SoftwareExpiryStatus")
        End Try
    End Sub

    ''' <summary>Runs SQL against the program's database (test set-up only).</summary>
    Sub Sql(ByVal text As String)
        OpenDatabase()
        Dim cmd As New iAnywhere.Data.SQLAnywhere.SACommand With {.CommandText = text, .Connection = Database.Connection}
        cmd.ExecuteNonQuery()
    End Sub

    Function Scalar(ByVal text As String) As Object
        OpenDatabase()
        Dim cmd As New iAnywhere.Data.SQLAnywhere.SACommand With {.CommandText = text, .Connection = Database.Connection}
        Return cmd.ExecuteScalar()
    End Function

    ''' <summary>
    ''' Runs the action while every message box that opens is answered with the given result;
    ''' returns the texts of the message boxes, in order.
    ''' </summary>
    Function Answering(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK, Optional ByVal onForm As Action(Of Form) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                        f.DialogResult = answer
                    ElseIf onForm IsNot Nothing AndAlso f.Visible AndAlso seen.Add(f) Then
                        f.BeginInvoke(Sub() onForm(f))
                    End If
                Next
            End Sub
        timer.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Clicks a control as a person would (a label has no PerformClick).</summary>
    Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks a grid cell with the mouse, at its middle: the grid takes the focus, then the button goes down and up.</summary>
    Sub ClickCell(ByVal grid As DataGridView, ByVal column As String, ByVal row As Integer)
        Dim box = grid.GetCellDisplayRectangle(grid.Columns(column).Index, row, False)
        Dim mouse As New MouseEventArgs(MouseButtons.Left, 1, box.X + box.Width \ 2, box.Y + box.Height \ 2, 0)
        grid.Focus()
        For Each name In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {mouse})
        Next
    End Sub

    ''' <summary>
    ''' Activates the form as the window manager does when it gets the focus (Xvfb has none); returns
    ''' what its Activated handler threw, if anything.
    ''' </summary>
    Function Activate(ByVal f As Form) As Exception
        Try
            GetType(Form).GetMethod("OnActivated", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
        Catch ex As TargetInvocationException
            Return ex.InnerException
        End Try
        Return Nothing
    End Function

    ''' <summary>Lets the form's pending events run.</summary>
    Sub Pump()
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub
End Module
