Imports System.IO
Imports NUnit.Framework.Api
Imports NUnit.Framework.Interfaces
Imports NUnit.Framework.Internal

''' <summary>
''' Runs the tests in this program's own process, so that the program's settings come from this
''' exe's .config (a copy of src/App.config) as the program's come from ZalviVo.exe.config.
''' Start: mono ZalviVo.Tests.exe &lt;result file&gt; [regular expression on the test names]
''' </summary>
Module Program
    Function Main(args As String()) As Integer
        Dim runner As New NUnitTestAssemblyRunner(New DefaultTestAssemblyBuilder())
        runner.Load(GetType(Program).Assembly, New Dictionary(Of String, Object) From {{NUnit.FrameworkPackageSettings.NumberOfTestWorkers, 0}})
        Dim filter As TestFilter = If(args.Length > 1, TestFilter.FromXml("<filter><test re=""1"">" & Security.SecurityElement.Escape(args(1)) & "</test></filter>"), TestFilter.Empty)
        Dim result = runner.Run(New FailureWriter(), filter)
        File.WriteAllText(args(0), result.ToXml(True).OuterXml)
        Return If(result.FailCount = 0, 0, 1)
    End Function

    ''' <summary>Prints each failed test with its message and stack trace.</summary>
    Private Class FailureWriter
        Implements ITestListener

        ' Taken before the run: NUnit redirects the console while a test runs.
        Private ReadOnly errors As TextWriter = Console.Error

        Public Sub TestFinished(result As ITestResult) Implements ITestListener.TestFinished
            If Not result.HasChildren AndAlso result.ResultState.Status = TestStatus.Failed Then
                errors.WriteLine("Failed: " & result.FullName & vbLf & result.Message & vbLf & result.StackTrace)
            End If
        End Sub

        Public Sub TestStarted(test As ITest) Implements ITestListener.TestStarted
        End Sub

        Public Sub TestOutput(output As TestOutput) Implements ITestListener.TestOutput
        End Sub

        Public Sub SendMessage(message As TestMessage) Implements ITestListener.SendMessage
        End Sub
    End Class
End Module
