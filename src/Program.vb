''' <summary>
''' Watches the process names given and prints their changes until Enter is pressed
''' </summary>
Public Module Program

    ''' <summary>
    ''' Each argument becomes one watched name, and Main returns once ReadLine does.
    ''' </summary>
    Public Sub Main(ByVal args() As String)
        Dim monitor As New ProcessMonitor(args)
        AddHandler monitor.ProcessStateChanged, Sub(s, e) Console.WriteLine("{0} {1} {2}", _
            e.ProcessHolder.Process.ProcessName, e.ProcessHolder.Process.Id, e.ProcessHolder.State)
        AddHandler monitor.ProcessStateReport, Sub(s, e) Console.WriteLine("{0} of {1} running", _
            e.ProcessHolderList.FindAll(Function(h) h.State = ProcessMonitor.ProcessState.Running).Count, e.ProcessHolderList.Count)
        monitor.Check()
        ' After the first synchronous check, the timer repeats the check every second on a
        ' thread-pool thread; disposing it when Using ends stops further ticks.
        Using timer As New System.Threading.Timer(Sub(state) monitor.Check(), Nothing, 1000, 1000)
            Console.ReadLine()
        End Using
    End Sub

End Module
