' Form1 is one window for the whole program, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StartTests

    <Fact>
    Public Sub ProgramComesUpAndStaysUpUntilClosed()

        Dim oProgram As Process = Process.Start("mono", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WindowsApplication1.exe"))

        Assert.False(oProgram.WaitForExit(5000))
        oProgram.Kill()

    End Sub

End Class
