' Edits one text block inside a user control. Assigning the TextBlock property copies the block's
' name, printer line length, line count, font and content into the inputs, and later edits are
' written back into that same block object. The Initializing flag is raised while the setter fills
' the inputs, so the TextChanged handlers neither write back nor raise events for values that came
' from the block. Each edit refreshes the line and character counters and is reported through
' ContentChanged. The add, remove and move buttons only raise events carrying the block's index,
' so the owner must change the list itself.
#Region "Imports"
#End Region

Public Class TextBlockUIE

#Region "Variables and Objects"
    Private mId As Long
    Private mOk As Boolean = False
    Dim mVersion As String = "1.0.0.0"
    Private mTextBlock As TextBlock_Dallaza
    Private mUiMode As UiModes = UiModes.Products
    ''' <summary>
    ''' True only inside the TextBlock setter. While it is true the TextChanged handlers skip
    ''' write-back and events, and the content handler only refreshes the counters.
    ''' </summary>
    Private Initializing As Boolean = False
#End Region

#Region "Enums"
    ''' <summary>
    ''' Chooses which panel the UiMode setter shows. Scale mode also makes name and content edits
    ''' raise ContentChanged.
    ''' </summary>
    Public Enum UiModes
        Products = 0
        Scale = 1
    End Enum
#End Region

#Region "Events"

    ''' <summary>
    ''' Each event is raised with a TextBlocksEventArgs. The button events set only TextBlockIndex,
    ''' while ContentChanged also sets ID.
    ''' </summary>
    Public Event AddNewItem As EventHandler
    Public Event Remove As EventHandler
    Public Event MoveUp As EventHandler
    Public Event MoveDown As EventHandler
    Public Event ContentChanged As EventHandler
#End Region

#Region "Properties"
    Public Property UiMode() As UiModes
        Get
            Return mUiMode
        End Get
        Set(ByVal value As UiModes)
            mUiMode = value
            ' Exactly one of the two panels is left visible, so switching modes hides the other
            ' one.
            Select Case UiMode
                Case UiModes.Products
                    panelLabel.Visible = False
                    panelProduct.Visible = True
                Case UiModes.Scale
                    panelProduct.Visible = False
                    panelLabel.Visible = True
            End Select
        End Set
    End Property

    Public Property TextBlock() As TextBlock_Dallaza
        Get
            Return mTextBlock
        End Get
        Set(ByVal value As TextBlock_Dallaza)

            mTextBlock = value
            If Not IsNothing(mTextBlock) Then
                ' Setting the Text of each input below fires its TextChanged handler. The flag
                ' keeps those handlers from writing the same values back into the block or raising
                ' ContentChanged.
                Initializing = True

                txtName.Text = mTextBlock.Name
                txtPrnLineLength.Text = mTextBlock.Printer_LineLength.ToString
                txtPrnLinesCount.Text = mTextBlock.Printer_LinesCount.ToString
                txtFontName.Text = mTextBlock.FontName
                rtxTextContent.Text = mTextBlock.Content
                lblCaption.Text = mTextBlock.Name

                ' Called directly because rtxTextContent only fires TextChanged when its text
                ' actually changes. This way the counters also reflect new line settings when the
                ' content is the same.
                RefreshPrinterLines()
                ' Index and OverAllCount come from the block itself. The first block cannot move
                ' up, and a lone block also cannot move down. The last of several cannot move
                ' down.
                If Index = 0 Then
                    If OverAllCount = 1 Then
                        btnRemove.Enabled = True
                        btnMoveDown.Enabled = False
                        btnMoveUp.Enabled = False
                    Else
                        btnRemove.Enabled = True
                        btnMoveDown.Enabled = True
                        btnMoveUp.Enabled = False
                    End If

                ElseIf Index = OverAllCount - 1 Then
                    btnMoveDown.Enabled = False
                    btnMoveUp.Enabled = True
                Else
                    btnRemove.Enabled = True
                    btnMoveDown.Enabled = True
                    btnMoveUp.Enabled = True
                End If
                Initializing = False
            End If
        End Set
    End Property

    ''' <summary>
    ''' Both this and Index return -1 when no block is assigned.
    ''' </summary>
    Public ReadOnly Property OverAllCount() As Integer
        Get
            If Not IsNothing(mTextBlock) Then
                Return mTextBlock.OverAllCount
            End If
            Return -1
        End Get
    End Property

    Public ReadOnly Property Index() As Integer
        Get
            If Not IsNothing(mTextBlock) Then
                Return mTextBlock.Index
            End If
            Return -1
        End Get
    End Property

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
#End Region


#Region "Methods"
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        If Not Initializing Then
            If Not IsNothing(mTextBlock) Then
                mTextBlock.Name = txtName.Text
                ' Name edits are stored in every mode, but they are reported to the owner only in
                ' Scale mode.
                If UiMode = UiModes.Scale Then
                    Dim mArgs As New TextBlocksEventArgs
                    mArgs.TextBlockIndex = Index
                    mArgs.ID = mTextBlock.Id
                    RaiseEvent ContentChanged(Me, mArgs)
                End If
            End If
        End If
    End Sub
    Private Sub rtxTextContent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtxTextContent.TextChanged
        Try
            ' During loading only the counters are refreshed. The block already holds this
            ' content.
            If Not Initializing Then

                If Not IsNothing(mTextBlock) Then
                    mTextBlock.Content = rtxTextContent.Text
                    RefreshPrinterLines()
                Else
                    lblPrinterLinesNeeded.Text = "0"
                    lblChatacters.Text = "0"
                End If


                ' Content edits are reported only in Scale mode, as with the name.
                If UiMode = UiModes.Scale Then
                    Dim mArgs As New TextBlocksEventArgs
                    mArgs.TextBlockIndex = Index
                    mArgs.ID = mTextBlock.Id
                    RaiseEvent ContentChanged(Me, mArgs)
                End If
            Else
                RefreshPrinterLines()
            End If
        Catch ex As Exception

        End Try

    End Sub



    ''' <summary>
    ''' Shows the lines needed against Printer_LinesCount and the characters used against the
    ''' block's capacity (line length times line count). Anything over a limit turns the label red
    ''' and the text box MistyRose.
    ''' </summary>
    Private Sub RefreshPrinterLines()


        ' Lines needed is the ceiling of characters over line length. Both operands are strings,
        ' and / converts them to Double, so Int floors the exact quotient. This expects mTextBlock
        ' to be set; a Printer_LineLength of 0 counts no lines.
        Dim X As Integer = If(mTextBlock.Printer_LineLength > 0, Int(rtxTextContent.Text.Length.ToString / mTextBlock.Printer_LineLength.ToString), 0)
        ' Y is nonzero only when the division leaves a remainder, and then one more line is shown.
        ' For example, 25 characters at line length 10 give a quotient of 2.5, X = 2 and Y = -0.5,
        ' so the label reads "3/…". With 20 characters, Y = 0 and it reads "2/…".
        Dim Y As Decimal = If(mTextBlock.Printer_LineLength > 0, X - (rtxTextContent.Text.Length.ToString / mTextBlock.Printer_LineLength.ToString), 0)
        If Math.Abs(Y) > 0 Then
            lblPrinterLinesNeeded.Text = (X + 1).ToString & "/" & mTextBlock.Printer_LinesCount.ToString
            If X + 1 > mTextBlock.Printer_LinesCount Then
                lblPrinterLinesNeeded.ForeColor = Color.Red
                rtxTextContent.BackColor = Color.MistyRose
            Else
                lblPrinterLinesNeeded.ForeColor = Color.Black
                rtxTextContent.BackColor = Color.White
            End If
        Else
            lblPrinterLinesNeeded.Text = X.ToString & "/" & mTextBlock.Printer_LinesCount.ToString
            If X > mTextBlock.Printer_LinesCount Then
                lblPrinterLinesNeeded.ForeColor = Color.Red
                rtxTextContent.BackColor = Color.MistyRose
            Else
                lblPrinterLinesNeeded.ForeColor = Color.Black
                rtxTextContent.BackColor = Color.White
            End If
        End If

        ' This check runs last, so it sets the final background colour. For a positive line length
        ' L and line count N, ceiling(c/L) exceeds N exactly when c exceeds L*N, so both checks
        ' agree. With length 0 the capacity is 0, so any text marks the box red.
        lblChatacters.Text = rtxTextContent.Text.Length.ToString & "/" & (mTextBlock.Printer_LineLength * mTextBlock.Printer_LinesCount).ToString
        If rtxTextContent.Text.Length > mTextBlock.Printer_LineLength * mTextBlock.Printer_LinesCount Then
            lblChatacters.ForeColor = Color.Red
            rtxTextContent.BackColor = Color.MistyRose
        Else
            lblChatacters.ForeColor = Color.Black
            rtxTextContent.BackColor = Color.White
        End If
    End Sub

#Region "Private"
    ''' <summary>
    ''' Returns 0 on success. On failure it returns -1 after logging the error and clearing mOk.
    ''' </summary>
    Private Function Initialize() As Long
        Try
            PerformLocalization()
            ' Gives the control an empty block when none was assigned before Load, so the handlers
            ' have an object to write into.
            If IsNothing(mTextBlock) Then mTextBlock = New TextBlock_Dallaza
            Initialize = -0
        Catch ex As Exception
            Dim mEx As Exception
            mEx = ex
            mOk = False
            iLog.SaveErrLog("TextBlockUIE.vb", "Initialize", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            mEx = Nothing
            Initialize = -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Label texts are looked up by numeric key from EpCom.MUI.UiText. Returns 0, or -1 after
    ''' logging and clearing mOk.
    ''' </summary>
    Private Function PerformLocalization() As Long
        Try
            lblCharactersCount.Text = EpCom.MUI.UiText(1603)
            lblLinesCount.Text = EpCom.MUI.UiText(1604)
            lblFontName.Text = EpCom.MUI.UiText(1606)
            PerformLocalization = 0
        Catch ex As Exception
            Dim mEx As Exception
            mEx = ex
            mOk = False
            iLog.SaveErrLog("TextBlockUIE.vb", "PerformLocalization", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)
            mEx = Nothing
            PerformLocalization = -1
        Finally

        End Try
    End Function
#End Region
#Region "Call Methods"

#End Region

#End Region

#Region "Event Handlers"
    ''' <summary>
    ''' Runs after any TextBlock assigned before the control loads, so the existing block is kept.
    ''' </summary>
    Private Sub TextBlockUIE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initialize()
    End Sub

    ''' <summary>
    ''' The button handlers only report the current Index. Adding, removing and reordering are left
    ''' to whoever handles the event.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim mArgs As New TextBlocksEventArgs
        mArgs.TextBlockIndex = Index
        RaiseEvent AddNewItem(Me, mArgs)
    End Sub

    ''' <summary>
    ''' Both remove buttons raise the same Remove event.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click, btnRemove_PRNSettings.Click
        Dim mArgs As New TextBlocksEventArgs
        mArgs.TextBlockIndex = Index
        RaiseEvent Remove(Me, mArgs)
    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        Dim mArgs As New TextBlocksEventArgs
        mArgs.TextBlockIndex = Index
        RaiseEvent MoveDown(Me, mArgs)
    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        Dim mArgs As New TextBlocksEventArgs
        mArgs.TextBlockIndex = Index
        RaiseEvent MoveUp(Me, mArgs)
    End Sub

    ''' <summary>
    ''' Every line-length edit, in any mode, is stored, refreshes the counters and raises
    ''' ContentChanged with the block's ID.
    ''' </summary>
    Private Sub txtPrnLineLength_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrnLineLength.TextChanged
        If Not Initializing Then
            If Not IsNothing(mTextBlock) Then
                If txtPrnLineLength.Text.Length > 0 Then
                    ' KeyPress does not filter pasted text, so the value is checked again here.
                    ' Empty text, non-numeric text, or a magnitude beyond Integer.MaxValue stores
                    ' 0, and the bound keeps CInt from overflowing.
                    If IsNumeric(txtPrnLineLength.Text) AndAlso Math.Abs(CDbl(txtPrnLineLength.Text)) <= Integer.MaxValue Then
                        mTextBlock.Printer_LineLength = CInt(txtPrnLineLength.Text)
                    Else
                        mTextBlock.Printer_LineLength = 0
                    End If
                Else
                    mTextBlock.Printer_LineLength = 0
                End If
                RefreshPrinterLines()


                Dim mArgs As New TextBlocksEventArgs
                mArgs.TextBlockIndex = Index
                mArgs.ID = mTextBlock.Id
                RaiseEvent ContentChanged(Me, mArgs)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets through only the digits 0–9 (codes 48–57) and backspace (8). Marking any other key as
    ''' handled stops the TextBox from inserting it.
    ''' </summary>
    Private Sub txtPrnLineLength_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrnLineLength.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or _
                    Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Same rules as the line-length handler, applied to the line count.
    ''' </summary>
    Private Sub txtPrnLinesCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrnLinesCount.TextChanged
        If Not Initializing Then
            If Not IsNothing(mTextBlock) Then
                If txtPrnLinesCount.Text.Length > 0 Then
                    If IsNumeric(txtPrnLinesCount.Text) AndAlso Math.Abs(CDbl(txtPrnLinesCount.Text)) <= Integer.MaxValue Then
                        mTextBlock.Printer_LinesCount = CInt(txtPrnLinesCount.Text)
                    Else
                        mTextBlock.Printer_LinesCount = 0
                    End If
                Else
                    mTextBlock.Printer_LinesCount = 0
                End If
                RefreshPrinterLines()

                Dim mArgs As New TextBlocksEventArgs
                mArgs.TextBlockIndex = Index
                mArgs.ID = mTextBlock.Id
                RaiseEvent ContentChanged(Me, mArgs)
            End If
        End If
    End Sub
    Private Sub txtPrnLinesCount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrnLinesCount.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or _
                    Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The font name is stored as typed, without checks, and reported in every mode.
    ''' </summary>
    Private Sub txtFontName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFontName.TextChanged
        If Not Initializing Then
            If Not IsNothing(mTextBlock) Then
                mTextBlock.FontName = txtFontName.Text

                Dim mArgs As New TextBlocksEventArgs
                mArgs.TextBlockIndex = Index
                mArgs.ID = mTextBlock.Id
                RaiseEvent ContentChanged(Me, mArgs)
            End If
        End If
    End Sub


#End Region
End Class
