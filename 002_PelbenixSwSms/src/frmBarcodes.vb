''' <summary>
''' A dialog that edits the ten barcode strings of a cBarcodes object, which the caller must assign
''' through Barcodes before the form loads, because Load and both buttons use mBarcodes without a
''' Nothing check. Load shrinks the layout for Pelravio, fills the section, scale and barcode boxes
''' from the object, then applies translated captions. OK checks the entered lengths for the
''' selected scale type, writes the values back onto the same object, sets its OK flag to True and
''' closes. Cancel sets that flag to False and closes. The outcome is therefore read from
''' mBarcodes.OK, since neither button changes the form's own OK property.
''' </summary>
Public Class frmBarcodes
    Private mId As Long
    ''' <summary>
    ''' Inside the form, only a failure in ApplyMUITexts changes this, clearing it to False. The OK
    ''' and Cancel buttons leave it alone.
    ''' </summary>
    Private mOk As Boolean = False
    ''' <summary>
    ''' A fixed value that callers can read through the read-only Version property but cannot
    ''' change.
    ''' </summary>
    Private mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' The object being edited. Load reads it, and the buttons write the results and its OK flag
    ''' back to it.
    ''' </summary>
    Private mBarcodes As cBarcodes
    Private FormularAction As String

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal Value As Long)
            mId = Value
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
    Public Property Barcodes() As cBarcodes
        Get
            Return mBarcodes
        End Get
        Set(ByVal Value As cBarcodes)
            mBarcodes = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when every caption is set and -1 on any exception. After a failure, the captions
    ''' set before the failing call stay translated and the rest keep their designer text. The Load
    ''' handler ignores the return value.
    ''' </summary>
    Private Function ApplyMUITexts() As Long
        Try
            Me.Text = EpCom.MUI.UiText(1155)
            Me.Label1.Text = EpCom.MUI.UiText(1139)
            Me.Label2.Text = EpCom.MUI.UiText(1140)
            Me.lblNetwork.Text = EpCom.MUI.UiText(1141)
            ' Only EuroScale and Pelravio get translated row captions; any other type keeps the
            ' designer text.
            Select Case EpCom.SelectedScale.Type
                Case cScale.ScaleType.EuroScale
                    Me.lblBarcodes1.Text = EpCom.MUI.UiText(1142)
                    Me.lblBarcodes2.Text = EpCom.MUI.UiText(1143)
                    Me.lblBarcodes3.Text = EpCom.MUI.UiText(1144)
                Case cScale.ScaleType.Pelravio
                    Me.lblBarcodes1.Text = EpCom.MUI.UiText(1327)
                    Me.lblBarcodes2.Text = EpCom.MUI.UiText(1328)
                    Me.lblBarcodes3.Text = EpCom.MUI.UiText(1329)
            End Select
            Me.Label14.Text = EpCom.MUI.UiText(1145)
            Me.Label9.Text = EpCom.MUI.UiText(1146)
            Me.Label5.Text = EpCom.MUI.UiText(1147)
            Me.Label10.Text = EpCom.MUI.UiText(1148)
            Me.Label6.Text = EpCom.MUI.UiText(1149)
            Me.Label8.Text = EpCom.MUI.UiText(1150)
            Me.Label11.Text = EpCom.MUI.UiText(1151)
            Me.Label7.Text = EpCom.MUI.UiText(1152)
            Me.btnCancel.Text = EpCom.MUI.UiText(1153)
            Me.btnOk.Text = EpCom.MUI.UiText(1154)
            ApplyMUITexts = 0
        Catch ex As Exception
            ' Clearing the form's OK flag is the only sign of a caption failure apart from the log
            ' entry.
            mOk = False
            PublicVariables.iLog.SaveErrLog("frmMain.vb", "ApplyMUITexts", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        End Try
    End Function

    Private Sub frmBarcodes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' For Pelravio the form shrinks to 250 pixels high, which cuts off the lower rows that this
        ' type never saves.
        Select Case EpCom.SelectedScale.Type
            Case cScale.ScaleType.Pelravio
                Me.Height = 250
                lblNetwork.Visible = False
        End Select

        ' An ID of 0 leaves the box with its designer text. Otherwise it shows the name plus the
        ' ID, so a section named "Dairy" with ID 7 displays as "Dairy   [7]".
        If mBarcodes.SectionID <> 0 Then
            txtBarcodesSection.Text = mBarcodes.SectionName + "   [" + mBarcodes.SectionID.ToString + "]"
        End If
        If mBarcodes.ScaleID <> 0 Then
            txtBarcodesScale.Text = mBarcodes.ScaleName + "   [" + mBarcodes.ScaleID.ToString + "]"
        End If

        ' All ten values are copied for every scale type, including the local and pack values that
        ' the shrunken Pelravio layout hides.
        txtBarcodeNetworkSale.Text = mBarcodes.NetworkSale
        txtBarcodeNetworkSuper.Text = mBarcodes.NetworkSuper
        txtBarcodeNetworkMix.Text = mBarcodes.NetworkMix
        txtBarcodeNetworkPack1.Text = mBarcodes.NetworkPack1
        txtBarcodeNetworkPack2.Text = mBarcodes.NetworkPack2
        txtBarcodeLocalSale.Text = mBarcodes.LocalSale
        txtBarcodeLocalSuper.Text = mBarcodes.LocalSuper
        txtBarcodeLocalMix.Text = mBarcodes.LocalMix
        txtBarcodeLocalPack1.Text = mBarcodes.LocalPack1
        txtBarcodeLocalPack2.Text = mBarcodes.LocalPack2

        ' Runs after the Pelravio layout change, so hiding lblNetwork does not depend on caption
        ' order.
        ApplyMUITexts()
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before Load touches them. Action is
    ''' only stored here.
    ''' </summary>
    Sub New(ByVal Action As String)
        InitializeComponent()
        FormularAction = Action
    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' The barcode values on mBarcodes are left as they were. Only the result flag changes.
        mBarcodes.OK = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is written to mBarcodes unless every checked field passes. For a scale type other
    ''' than EuroScale or Pelravio, neither branch runs and the form stays open.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Once any checked field fails, err stays True for the rest of the handler. Every field is
        ' still tested.
        Dim err As Boolean = False
        Select Case EpCom.SelectedScale.Type
            Case cScale.ScaleType.EuroScale
                ' A field passes when it has 0 or 1 characters, or 12 or more, and there is no
                ' upper limit. For example, an empty box passes, "12345" (length 5) fails, and a
                ' 13-character code passes.
                If txtBarcodeNetworkSale.Text.Length > 1 And _
                    txtBarcodeNetworkSale.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeNetworkSuper.Text.Length > 1 And _
                    txtBarcodeNetworkSuper.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeNetworkMix.Text.Length > 1 And _
                    txtBarcodeNetworkMix.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeNetworkPack1.Text.Length > 1 And _
                    txtBarcodeNetworkPack1.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeNetworkPack2.Text.Length > 1 And _
                    txtBarcodeNetworkPack2.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeLocalSale.Text.Length > 1 And _
                    txtBarcodeLocalSale.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeLocalSuper.Text.Length > 1 And _
                    txtBarcodeLocalSuper.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeLocalMix.Text.Length > 1 And _
                    txtBarcodeLocalMix.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeLocalPack1.Text.Length > 1 And _
                    txtBarcodeLocalPack1.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeLocalPack2.Text.Length > 1 And _
                    txtBarcodeLocalPack2.Text.Length < 12 Then
                    err = True
                End If
                ' Either all ten values are written at once or none are, so mBarcodes never holds
                ' a partly saved set.
                If err = False Then
                    mBarcodes.NetworkSale = txtBarcodeNetworkSale.Text
                    mBarcodes.NetworkSuper = txtBarcodeNetworkSuper.Text
                    mBarcodes.NetworkMix = txtBarcodeNetworkMix.Text
                    mBarcodes.NetworkPack1 = txtBarcodeNetworkPack1.Text
                    mBarcodes.NetworkPack2 = txtBarcodeNetworkPack2.Text
                    mBarcodes.LocalSale = txtBarcodeLocalSale.Text
                    mBarcodes.LocalSuper = txtBarcodeLocalSuper.Text
                    mBarcodes.LocalMix = txtBarcodeLocalMix.Text
                    mBarcodes.LocalPack1 = txtBarcodeLocalPack1.Text
                    mBarcodes.LocalPack2 = txtBarcodeLocalPack2.Text
                    ' The flag is set before Close so that the caller sees True once the dialog
                    ' returns.
                    mBarcodes.OK = True
                    Me.Close()
                Else
                    ' The form stays open with the typed text intact, so the user can correct it
                    ' and press OK again.
                    MsgBox("BarCode is enterred incorrectly. Please check it !")
                End If
            ' Pelravio checks and saves only the three network barcodes. Its local and pack values on
            ' mBarcodes keep whatever they held before.
            Case cScale.ScaleType.Pelravio
                ' This uses the same length rule as EuroScale: 0–1 or 12+ characters pass, and
                ' 2–11 fail.
                If txtBarcodeNetworkSale.Text.Length > 1 And _
                    txtBarcodeNetworkSale.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeNetworkSuper.Text.Length > 1 And _
                    txtBarcodeNetworkSuper.Text.Length < 12 Then
                    err = True
                End If
                If txtBarcodeNetworkMix.Text.Length > 1 And _
                    txtBarcodeNetworkMix.Text.Length < 12 Then
                    err = True
                End If
                ' The three network values are written together only when all three pass. Then the
                ' OK flag is set and the form closes.
                If err = False Then
                    mBarcodes.NetworkSale = txtBarcodeNetworkSale.Text
                    mBarcodes.NetworkSuper = txtBarcodeNetworkSuper.Text
                    mBarcodes.NetworkMix = txtBarcodeNetworkMix.Text
                    mBarcodes.OK = True
                    Me.Close()
                Else
                    ' As with EuroScale, a failure keeps the dialog open with the entered text,
                    ' and nothing on mBarcodes changes.
                    MsgBox("BarCode is enterred incorrectly. Please check it !")
                End If
        End Select
    End Sub

End Class
