''' <summary>
''' Event arguments that hand process holders to handlers: one class carries a whole list for a
''' state report, the other a single holder for a state change, each kept exactly as passed to its
''' constructor.
''' </summary>
Public Class ProcessStateReportEventArgs
    Inherits EventArgs

    Public Sub New( _
       ByVal stateHolderList As List(Of ProcessHolder))
        ' The list reference is stored, not copied, so later changes by the caller are visible to
        ' handlers.
        _stateHolderList = stateHolderList
    End Sub

    ''' <summary>
    ''' Status of the processed updated.
    ''' </summary>
    Public ReadOnly Property ProcessHolderList() As List(Of ProcessHolder)
        Get
            Return _stateHolderList
        End Get
    End Property

    Private _stateHolderList As List(Of ProcessHolder)

End Class

''' <summary>
''' Event arguments for process changed event
''' </summary>
Public Class ProcessStateChangedEventArgs
    Inherits EventArgs


    Public Sub New( _
       ByVal stateHolder As ProcessHolder)
        ' Nothing is accepted unchecked.
        _stateHolder = stateHolder
    End Sub

    Public ReadOnly Property ProcessHolder() As ProcessHolder
        Get
            Return _stateHolder
        End Get
    End Property

    Private _stateHolder As ProcessHolder
End Class
