''' <summary>
''' A dialog for editing a Traceability object. On Load it copies the object's Code, Name and
''' Description entries 1 to 40 into text boxes. The update button writes Name and the forty
''' descriptions back, sets the object's OK to True and closes with DialogResult.OK. Cancel sets OK
''' to False and closes with DialogResult.Cancel. The caller must assign the Traceability property
''' before showing the form, because Load reads it at once, and afterwards reads the result from
''' DialogResult or Traceability.OK.
''' </summary>
Public Class frmTraceability
    Private mId As Long
    ''' <summary>
    ''' mOk is exposed through OK and is only cleared here when Initialize or PerformLocalization
    ''' catches an error; the dialog outcome itself travels on mTraceability.OK and DialogResult.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mTraceability As Traceability
    Private FormularAction As String
    Public Sub New(ByVal Action As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        FormularAction = Action
    End Sub

    ''' <summary>
    ''' Must be set before Load fires. If it is Nothing, Initialize throws on its first access, logs
    ''' the error, returns -1 and leaves every text box empty.
    ''' </summary>
    Public Property Traceability() As Traceability
        Get
            Return mTraceability
        End Get
        Set(ByVal value As Traceability)
            mTraceability = value
        End Set
    End Property

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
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
            Return mVersion
        End Get
    End Property

    ' Initialize GUI
    Private Function Initialize() As Long

        ' Returns 0 when all boxes are filled and -1 when any step throws; the Load handler
        ' ignores this value.
        Try

            ' call to update caption of controls 
            PerformLocalization()

            With mTraceability

                ' OK is cleared first, so the object reads as accepted only if the update button
                ' runs later.
                mTraceability.OK = False
                ' Code is only displayed: the update handler never copies txtNumber back, so edits
                ' to it are dropped.
                txtNumber.Text = .Code.ToString
                txtName.Text = .Name
                ' Text box txtTextNN maps to Description(NN) for NN from 1 to 40, so Description
                ' must accept indexes 1 through 40; index 0 is never read or written by this form.
                txtText01.Text = .Description(1)
                txtText02.Text = .Description(2)
                txtText03.Text = .Description(3)
                txtText04.Text = .Description(4)
                txtText05.Text = .Description(5)
                txtText06.Text = .Description(6)
                txtText07.Text = .Description(7)
                txtText08.Text = .Description(8)
                txtText09.Text = .Description(9)
                txtText10.Text = .Description(10)
                txtText11.Text = .Description(11)
                txtText12.Text = .Description(12)
                txtText13.Text = .Description(13)
                txtText14.Text = .Description(14)
                txtText15.Text = .Description(15)
                txtText16.Text = .Description(16)
                txtText17.Text = .Description(17)
                txtText18.Text = .Description(18)
                txtText19.Text = .Description(19)
                txtText20.Text = .Description(20)
                txtText21.Text = .Description(21)
                txtText22.Text = .Description(22)
                txtText23.Text = .Description(23)
                txtText24.Text = .Description(24)
                txtText25.Text = .Description(25)
                txtText26.Text = .Description(26)
                txtText27.Text = .Description(27)
                txtText28.Text = .Description(28)
                txtText29.Text = .Description(29)
                txtText30.Text = .Description(30)
                txtText31.Text = .Description(31)
                txtText32.Text = .Description(32)
                txtText33.Text = .Description(33)
                txtText34.Text = .Description(34)
                txtText35.Text = .Description(35)
                txtText36.Text = .Description(36)
                txtText37.Text = .Description(37)
                txtText38.Text = .Description(38)
                txtText39.Text = .Description(39)
                txtText40.Text = .Description(40)

                ' Returning from inside the With block still leaves through the Try normally, so
                ' the catch runs only on an exception.
                Return 0


            End With

        Catch ex As Exception

            mOk = False

            iLog.SaveErrLog("frmBovine.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return (-1)

        Finally

        End Try

    End Function

    Private Function PerformLocalization() As Long

        Try

            Return (0)


        Catch ex As Exception

            mOk = False
            iLog.SaveErrLog("frmBovine.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return (-1)


        Finally

        End Try

    End Function

    ''' <summary>
    ''' Fills the controls once, when the form is first shown.
    ''' </summary>
    Private Sub frmBovine_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' initialize controls 
        Initialize()

    End Sub



    ''' <summary>
    ''' Uses the same box-to-index mapping as Initialize, so a value loaded from Description(7) into
    ''' txtText07 is written back to Description(7). There is no Try here, so an exception from the
    ''' Traceability setters is not logged by this form.
    ''' </summary>
    Private Sub btnOnlyUpdate_Click(sender As Object, e As EventArgs) Handles btnOnlyUpdate.Click
        ' update class
        With mTraceability

            .Name = txtName.Text
            .Description(1) = txtText01.Text
            .Description(2) = txtText02.Text
            .Description(3) = txtText03.Text
            .Description(4) = txtText04.Text
            .Description(5) = txtText05.Text
            .Description(6) = txtText06.Text
            .Description(7) = txtText07.Text
            .Description(8) = txtText08.Text
            .Description(9) = txtText09.Text
            .Description(10) = txtText10.Text
            .Description(11) = txtText11.Text
            .Description(12) = txtText12.Text
            .Description(13) = txtText13.Text
            .Description(14) = txtText14.Text
            .Description(15) = txtText15.Text
            .Description(16) = txtText16.Text
            .Description(17) = txtText17.Text
            .Description(18) = txtText18.Text
            .Description(19) = txtText19.Text
            .Description(20) = txtText20.Text
            .Description(21) = txtText21.Text
            .Description(22) = txtText22.Text
            .Description(23) = txtText23.Text
            .Description(24) = txtText24.Text
            .Description(25) = txtText25.Text
            .Description(26) = txtText26.Text
            .Description(27) = txtText27.Text
            .Description(28) = txtText28.Text
            .Description(29) = txtText29.Text
            .Description(30) = txtText30.Text
            .Description(31) = txtText31.Text
            .Description(32) = txtText32.Text
            .Description(33) = txtText33.Text
            .Description(34) = txtText34.Text
            .Description(35) = txtText35.Text
            .Description(36) = txtText36.Text
            .Description(37) = txtText37.Text
            .Description(38) = txtText38.Text
            .Description(39) = txtText39.Text
            .Description(40) = txtText40.Text

        End With

        'set true result and quit 
        mTraceability.OK = True
        ' A caller that opened the form with ShowDialog gets OK back, matching the Traceability.OK
        ' flag set just above.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub

    ''' <summary>
    ''' Nothing typed into the boxes is copied back, because only the update handler writes to the
    ''' object, so cancelling leaves Name and Description as they were loaded.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        ' set cancel result and quit 
        mTraceability.OK = False
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
