''' <summary>
''' Runs the tests in this exe. When the runner returns it starts a check for foreground threads on the
''' thread pool; Mono 6.8 aborts (SIGABRT) when the process ends while that check is being set up, so
''' the exit waits until it is under way.
''' </summary>
Module Program
    Function Main(Args As String()) As Integer
        Main = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(Args).GetAwaiter().GetResult()
        Threading.Thread.Sleep(1500)
    End Function
End Module
