''' <summary>
''' Watches processes by name and raises events on their state
''' </summary>
Public Class ProcessMonitor

    Public Enum ProcessState
        NotRunning
        Running
    End Enum

    Public Event ProcessStateChanged As EventHandler(Of ProcessStateChangedEventArgs)
    Public Event ProcessStateReport As EventHandler(Of ProcessStateReportEventArgs)

    Private _names() As String
    Private _holders As New List(Of ProcessHolder)

    Public Sub New(ByVal processNames() As String)
        _names = processNames
        For Each name As String In processNames
            _holders.Add(New ProcessHolder())
        Next
    End Sub

    ''' <summary>
    ''' Looks up each name once, raises a change for each new state, then the report
    ''' </summary>
    Public Sub Check()
        For i As Integer = 0 To _names.Length - 1
            Dim found() As Process = Process.GetProcessesByName(_names(i))
            Dim state As ProcessState = If(found.Length > 0, ProcessState.Running, ProcessState.NotRunning)
            If state <> _holders(i).State Then
                If found.Length > 0 Then _holders(i).Process = found(0)
                _holders(i).State = state
                RaiseEvent ProcessStateChanged(Me, New ProcessStateChangedEventArgs(_holders(i)))
            End If
        Next
        RaiseEvent ProcessStateReport(Me, New ProcessStateReportEventArgs(_holders))
    End Sub

End Class
