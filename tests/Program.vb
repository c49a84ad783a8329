''' <summary>
''' Runs the tests in this exe. Mono 6.8 aborts (SIGABRT) while ending a process whose other threads
''' are still busy (the runner's own check for foreground threads, the program's looping sound), so
''' once the runner has written its results the process ends at once with the runner's exit code.
''' </summary>
Module Program
    <Runtime.InteropServices.DllImport("libc", EntryPoint:="_exit")>
    Private Sub ExitNow(Code As Integer)
    End Sub

    Function Main(Args As String()) As Integer
        Dim Code As Integer = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(Args).GetAwaiter().GetResult()
        Console.Out.Flush()
        ExitNow(Code)
        Return Code
    End Function
End Module
