' Main form setup: the constructor creates the designer's controls, fields hold state flags and
' idle timers, and properties expose an id, an OK flag and a version string.
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Form designer generated code"

    ''' <summary>
    ''' The base Form is constructed first, then the designer's controls are created; code that uses
    ''' those controls must run after InitializeComponent.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private ShiftSelectedObject As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so a Tick handler can attach with a Handles clause; a new Forms timer
    ''' stays disabled until started.
    ''' </summary>
    Private WithEvents ProgramExitTimer As New System.Windows.Forms.Timer
    Private WithEvents NewTicketsTimer As New System.Windows.Forms.Timer
    Private WithEvents StopReadingTicketsTimer As New System.Windows.Forms.Timer
    Private WithEvents EraseTicketsTimer As New System.Windows.Forms.Timer
    Private NodeSelectedByClick As Boolean = False

    Private WithEvents MemoryAllocationErrorTimer As New System.Windows.Forms.Timer
    Private AllocationErrorSwitched As Boolean = False
    Private LabelBeforeAlert As String = ""
    Private bFirstChange As Boolean = True
    Private Initializing As Boolean = False
    Private MoseButtonClickedTvNavigator As MouseButtons = MouseButtons.Left

    Public Property Id() As Long
        Get
            Return Me.mId
        End Get
        Set(ByVal value As Long)
            Me.mId = value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal Value As Boolean)
            mOk = Value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Version = mVersion
        End Get
    End Property

End Class
