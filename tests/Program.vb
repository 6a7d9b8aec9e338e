Imports System.Runtime.InteropServices

''' <summary>
''' The test exe's entry point: xunit's own runner, whose exit code is passed to _exit. Mono's
''' runtime shutdown now and then aborts (SIGABRT) on the Windows Forms windows that the tests
''' leave open, after every result is in; _exit skips that shutdown.
''' </summary>
Module Program

    <DllImport("libc", EntryPoint:="_exit")>
    Private Sub ExitNow(ByVal status As Integer)
    End Sub

    Function Main(ByVal args As String()) As Integer
        Dim result = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Console.Out.Flush()
        ExitNow(result)
        Return result
    End Function

End Module
