Imports NUnit.Framework.Api
Imports NUnit.Framework.Interfaces
Imports NUnit.Framework.Internal

''' <summary>
''' Runs every test of this assembly and ends with the line "N passed, N failed".
''' </summary>
Module Program
    ''' <summary>
    ''' Walks the result tree and prints only leaves, so each test case gets one line; any status
    ''' other than Passed, such as skipped, is printed as FAIL with its message and stack trace.
    ''' </summary>
    Private Sub Report(ByVal r As ITestResult)
        If r.HasChildren Then
            For Each c In r.Children
                Report(c)
            Next
            Return
        End If
        If r.ResultState.Status = TestStatus.Passed Then
            Console.WriteLine("  PASS " & r.FullName)
        Else
            Console.WriteLine("  FAIL " & r.FullName & ": " & r.Message & Environment.NewLine & r.StackTrace)
        End If
    End Sub

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for the forms that the tests open.
    ''' </summary>
    <STAThread>
    Function Main(ByVal args As String()) As Integer
        Dim runner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        runner.Load(GetType(Program).Assembly, New Dictionary(Of String, Object)())
        Dim filter As ITestFilter = TestFilter.Empty
        ' The first argument is a regular expression (re="1") matched against full test names.
        If args.Length > 0 Then filter = TestFilter.FromXml("<filter><test re=""1"">" & args(0) & "</test></filter>")
        Dim result = runner.Run(TestListener.NULL, filter)
        Report(result)
        Console.WriteLine(result.PassCount & " passed, " & result.FailCount & " failed")
        ' The exit code is also 1 when the overall result is Failed even though no failed test was
        ' counted.
        Return If(result.FailCount = 0 AndAlso result.ResultState.Status <> TestStatus.Failed, 0, 1)
    End Function
End Module
