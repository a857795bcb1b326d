''' <summary>
''' Class that holds state of a process
''' </summary>
Public Class ProcessHolder

    ''' <summary>
    ''' Neither setter checks its value, so a holder can carry Nothing. Setting the process leaves
    ''' the state unchanged, so both must be kept in step.
    ''' </summary>
    Private _proc As System.Diagnostics.Process
    Private _state As ProcessMonitor.ProcessState

    ''' <summary>
    ''' Gets or sets reference to process
    ''' </summary>
    Public Property Process() As System.Diagnostics.Process
        Get
            Return _proc
        End Get
        Set(ByVal value As System.Diagnostics.Process)
            _proc = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets state of process
    ''' </summary>
    Public Property State() As ProcessMonitor.ProcessState
        Get
            Return _state
        End Get
        Set(ByVal value As ProcessMonitor.ProcessState)
            _state = value
        End Set
    End Property

End Class
