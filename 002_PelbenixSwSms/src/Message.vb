''' <summary>
''' Holds the text, the delay in milliseconds and the error flag of a notice. Each ShowMessage call
''' opens a separate window bound to this instance.
''' </summary>
Public Class Message
    Public Event Closing()
    Private mDelay As Int32 = 2000
    Private mText As String = ""
    Private mError As Boolean = False
    Private mOk As Boolean = False

    Public Property Text() As String
        Get
            Text = mText
        End Get
        Set(ByVal Value As String)
            mText = Value
        End Set
    End Property

    Public Property Delay() As Int32
        Get
            Delay = mDelay
        End Get
        Set(ByVal Value As Int32)
            mDelay = Value
        End Set
    End Property

    Public Property IsError() As Boolean
        Get
            IsError = mError
        End Get
        Set(ByVal Value As Boolean)
            mError = Value
        End Set
    End Property

    Public Function ShowMessage(Optional ScreenIndex As Int32 = -1) As Int64
        ' ********************************************************************************
        ' Description: Show message form on screen
        '              if ScreenIndex = -1 show form centered on mayn screen
        '              if -1 <= ScreenIndex > Screen.AllScreens count, show on main screen
        '              if ScreenIndex < count show on spcified screen
        ' Parameters:  ScreenIndex - Screen index
        ' Returns:     0 - Success
        '             -1 - Error
        ' ********************************************************************************
        Try
            Dim f As MainMessageForm
            f = New MainMessageForm
            f.Message = Me
            f.TopMost = True
            ' -1 leaves placement to CenterScreen.
            If ScreenIndex = -1 Then
                f.StartPosition = FormStartPosition.CenterScreen
            Else
                ' ScreenIndex counts from 1. A value of 0 or above the screen count falls back to
                ' screen 1; with two screens, 3 becomes 1.
                If UBound(Screen.AllScreens) < ScreenIndex - 1 OrElse ScreenIndex = 0 Then
                    ScreenIndex = 1
                End If
                ' Other negative values keep the form's own start position and location.
                If ScreenIndex >= 0 Then
                    f.StartPosition = FormStartPosition.Manual
                    ' Centres within the screen bounds. A 1920x1080 screen at (0,0) puts the
                    ' 600x200 form at (660, 440).
                    f.Location = Screen.AllScreens(ScreenIndex - 1).Bounds.Location + New Point((Screen.AllScreens(ScreenIndex - 1).Bounds.Width - f.Width) / 2, (Screen.AllScreens(ScreenIndex - 1).Bounds.Height - f.Height) / 2)
                End If
            End If
            f.Show()

            ShowMessage = 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Message.vb", "ShowMessage", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            ShowMessage = -1
        Finally

        End Try
    End Function

    Public Function Close() As Int64
        Try
            ' Every open form that holds this message handles Closing and closes, so one call
            ' closes them all.
            RaiseEvent Closing()
            Close = 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("Message.vb", "Close", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message)
            Close = -1
        Finally
        End Try
    End Function
End Class
