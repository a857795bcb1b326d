''' <summary>
''' Tests the monitor against real processes. One test starts a copy of sleep under a name unique to
''' this run and expects exactly one change on start and one on stop. The other runs Main with empty
''' input and reads its console output.
''' </summary>
Public Class ProcessMonitorTests

    <Fact>
    Public Sub ChangesOnceOnStartAndOnceOnStop()
        Dim name As String = "sc" & Environment.ProcessId
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), name)
        IO.File.Copy("/usr/bin/sleep", path)
        Dim monitor As New ProcessMonitor(New String() {name})
        Dim changes As New List(Of String)
        AddHandler monitor.ProcessStateChanged, Sub(s, e) changes.Add(e.ProcessHolder.State.ToString() & e.ProcessHolder.Process.Id)
        Dim proc As Process = Process.Start(path, "60")
        monitor.Check()
        ' The state is unchanged on this second check, so it must add nothing to changes.
        monitor.Check()
        proc.Kill()
        proc.WaitForExit()
        monitor.Check()
        IO.File.Delete(path)
        Assert.Equal({"Running" & proc.Id, "NotRunning" & proc.Id}, changes)
    End Sub

    <Fact>
    Public Sub MainPrintsChangeAndRunningCount()
        Dim output As New IO.StringWriter()
        ' Empty input makes ReadLine return at once, so Main ends after its first check.
        Console.SetIn(New IO.StringReader(""))
        Console.SetOut(output)
        Dim self As String = Process.GetCurrentProcess().ProcessName
        Program.Main(New String() {self, "sc-not-running"})
        Assert.Matches(self & " \d+ Running", output.ToString())
        Assert.Contains("1 of 2 running", output.ToString())
    End Sub

End Class
