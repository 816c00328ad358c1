''' <summary>
''' Shows the text of one Message, painting the form red when the Message is flagged as an error and
''' chartreuse otherwise. Message.ShowMessage creates the form and assigns Message before calling
''' Show. That order matters because the Load handler runs Initialize, which reads the Message and,
''' for a non-zero Delay, starts CloseTimer so the form closes itself after Delay milliseconds. With
''' Delay 0 the form stays open until the user closes it or Message.Close raises Closing, which the
''' WithEvents handler turns into Close. Closing the form detaches that handler, and exceptions are
''' passed to iLog.SaveErrLog and reported as -1.
''' </summary>
Public Class MainMessageForm
    Private mId As Int64
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private WithEvents mMessage As Message

    Private WithEvents CloseTimer As New Timer

    Public Property Message() As Message
        Get
            Message = mMessage
        End Get
        Set(ByVal Value As Message)
            mMessage = Value
        End Set
    End Property

    Public Property Id() As Int64
        Get
            Id = mId
        End Get
        Set(ByVal Value As Int64)
            mId = Value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            OK = mOk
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

    Private Function Initialize() As Int64
        ' ********************************************************************************
        ' Description: Initialize instance
        ' Parameters:  
        ' Returns:     0 - Success
        '             -1 - Error
        ' ********************************************************************************
        Dim r As Int64

        Try

            r = PerformLocalization()

            If mMessage.IsError Then
                BackColor = Color.Red
            Else
                BackColor = Color.Chartreuse
            End If

            lblMessage.Text = mMessage.Text


            If mMessage.Delay = 0 Then

            Else
                CloseTimer.Interval = mMessage.Delay
                CloseTimer.Start()
            End If

            Initialize = 0
            Exit Function
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("XX.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            Initialize = -1
            Exit Function
        Finally

        End Try
    End Function

    Private Function PerformLocalization() As Int64
        ' ********************************************************************************
        ' Description: Perform controls localization
        ' Parameters:  
        ' Returns:      0 - Success
        '              -1 - Error
        ' ********************************************************************************
        Try

            PerformLocalization = 0
            Exit Function
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("xxx.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            PerformLocalization = -1
            Exit Function
        Finally
        End Try
    End Function

    Private Sub MainMessageForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        Initialize()
    End Sub

    Private Sub CloseTimer_Tick(sender As Object, e As EventArgs) Handles CloseTimer.Tick
        CloseTimer.Stop()
        Close()
    End Sub

    Private Sub mMessage_Closing() Handles mMessage.Closing
        Close()
    End Sub

    Private Sub MainMessageForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If mMessage IsNot Nothing Then
            RemoveHandler mMessage.Closing, AddressOf mMessage_Closing
        End If
    End Sub
End Class
