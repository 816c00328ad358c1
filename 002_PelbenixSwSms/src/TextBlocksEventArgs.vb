''' <summary>
''' Arguments para los eventos de ListBlocks
''' </summary>
Public Class TextBlocksEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' These are plain backing fields with no validation, and each is 0 until whoever raises the
    ''' event sets it.
    ''' </summary>
    Private _ID As Integer
    Public Property ID() As Integer
        Get
            Return _ID
        End Get
        Set(ByVal Value As Integer)
            _ID = Value
        End Set
    End Property


    ''' <summary>
    ''' EventType is a bare integer, and this class gives no named values for it.
    ''' </summary>
    Private _EventType As Integer
    Public Property EventType() As Integer
        Get
            Return _EventType
        End Get
        Set(ByVal Value As Integer)
            _EventType = Value
        End Set
    End Property

    ''' <summary>
    ''' Any integer is accepted here, including negatives, and no range check is made against a
    ''' block list.
    ''' </summary>
    Private _TextBlockIndex As Integer
    Public Property TextBlockIndex() As Integer
        Get
            Return _TextBlockIndex
        End Get
        Set(ByVal Value As Integer)
            _TextBlockIndex = Value
        End Set
    End Property

End Class
