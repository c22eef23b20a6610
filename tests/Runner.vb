' Runs the NUnit tests of this assembly in this process, on its main thread, so that the
' program's Application.StartupPath is this folder, where the build puts the template database.
Imports NUnit.Framework.Api
Imports NUnit.Framework.Interfaces
Imports NUnit.Framework.Internal

Module Runner

    <STAThread>
    Function Main(args As String()) As Integer
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        Dim runner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        Dim settings As New Dictionary(Of String, Object) From {{"RunOnMainThread", True}, {"NumberOfTestWorkers", 0}}
        runner.Load(GetType(Runner).Assembly, settings)
        Dim filter As ITestFilter = TestFilter.Empty
        If args.Length > 0 Then filter = TestFilter.FromXml(TNode.FromXml("<filter><test re=""1"">" & Security.SecurityElement.Escape(args(0)) & "</test></filter>"))
        Dim result As ITestResult = runner.Run(TestListener.NULL, filter)
        Report(result)
        Console.WriteLine("{0} passed, {1} failed", result.PassCount, result.FailCount)
        ' The program's forms and timers would keep the process alive after the last test.
        Environment.Exit(If(result.FailCount = 0 AndAlso result.PassCount > 0, 0, 1))
        Return 0
    End Function

    Private Sub Report(result As ITestResult)
        If result.HasChildren Then
            For Each child In result.Children
                Report(child)
            Next
        ElseIf result.ResultState.Status = TestStatus.Failed Then
            Console.WriteLine("FAILED {0}{1}{2}{1}{3}{4}", result.FullName, vbLf, result.Message, result.StackTrace, result.Output)
        End If
    End Sub

End Module
