' Turns numeric result codes from the scale communication component into readable messages and
' drives item erasure on scales through the shared EuroScale object. ErasePlusFromScale and
' DeleteArticleInEuroScale both reset EuroScale and configure it with an "address:port" string
' before calling Erase_Item. ErasePlusFromScale sends configuration failures through
' ErrorDescription after adding 100 to the code. Progress is written straight onto frmMain: a new
' row in lvProgress, a ProgressBar laid over that row, and the status-strip labels. Each method
' sets the shared mOk flag to False when it catches an exception, and three of the four log it
' through iLog.SaveErrLog.
Imports Pelbenix.Sw.Sms.PublicVariables
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class cApplication

#Region "Properties"

#End Region

#Region "Methods"
    ''' <summary>
    ''' Maps a code to display text in three bands. 0 means success. Codes 1 to 82 keep their own
    ''' number in "Error [n]". Codes 101 to 111 are shown with 100 taken off, so 103 reads "Comm
    ''' Error [3]". Codes from 1000 up are shown unchanged. If an exception is caught, it is logged
    ''' and the String result is left unassigned, so Nothing is returned.
    ''' </summary>
    Public Function ErrorDescription(ByVal ErrNumber As Long) As String
        Try
            Select Case ErrNumber
                ' Return values
                Case 0
                    ErrorDescription = "Successfully sent"
                Case 1
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Unspecified error"
                Case 2
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Function not included"
                Case 3
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Message data not interpretable"
                Case 4
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Data not found"
                Case 5
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Database error"
                Case 10
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Section does not exist"
                Case 11
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Subsection does not exist"
                Case 12
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Family does not exist"
                Case 13
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  No higher level (e.g. - No section for subsection)"
                Case 14
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Section, subsection or family marked as removed"
                Case 15
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Not allowed to change section (e.g. - Not allowed to change scale section)"
                Case 16
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The section has programmed items"
                Case 17
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  There are lower levels (e.g. - The section has subsections)"
                Case 18
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The section has scales assigned to it"
                Case 20
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect machine number "
                Case 21
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect machine type"
                Case 22
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The machine is connected"
                Case 23
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The machine has no advertising"
                Case 24
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The machine has no headings or legends"
                Case 25
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The machine is disconnected"
                Case 26
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Keys for an entire section are being programmed"
                Case 30
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Vendor marked as erased"
                Case 31
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Vendor connected to scale network "
                Case 32
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Vendor not connected to scale network"
                Case 33
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The vendor has an open ticket "
                Case 34
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The vendor does not have an open ticket "
                Case 35
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Vendor key already assigned to another vendor"
                Case 40
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Error in sale type (weight or units)"
                Case 41
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Sale type cannot be changed (there are totals) "
                Case 42
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Repeated plu code"
                Case 43
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The price cannot be zero"
                Case 44
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Item marked as erased"
                Case 50
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect descriptor type"
                Case 51
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect number of lines"
                Case 52
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect font"
                Case 60
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect date format"
                Case 61
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect time format"
                Case 62
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Incorrect barcode"
                Case 70
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The database cannot be erased "
                Case 71
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Confirmation timeout expired"
                Case 72
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Scale network connected"
                Case 73
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Scale network disconnected"
                Case 74
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  There are vendors connected to the scale network"
                Case 75
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  There are scales that have not sent the local total "
                Case 76
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Date or time has not been recorded"
                Case 77
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  There is a local total request pending"
                Case 78
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The concentrator is zeroing"
                Case 80
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The type of ticket numbering is not compatible with the concentrator"
                Case 81
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  The ticket requested is not closed"
                Case 82
                    ErrorDescription = "Error [" & ErrNumber.ToString & "] -  Ticket listing in progress"
                    ' Schedels communications errors
                Case 101
                    ' Configure results reach this band because ErasePlusFromScale adds 100 to
                    ' them. A Configure result of 7 therefore arrives as 107 and is reported as
                    ' the scale not answering.
                    ErrorDescription = "Comm Error [1] - Already configured, first reset the OCX"
                Case 102
                    ErrorDescription = "Comm Error [2] - Unknown operating mode (Not TCP/IP, not RS-232)"
                Case 103
                    ErrorDescription = "Comm Error [3] - Incorrect TCP/IP parameters"
                Case 104
                    ErrorDescription = "Comm Error [4] - Incorrect RS-232 parameters "
                Case 105
                    ErrorDescription = "Comm Error [5] - "
                Case 106
                    ErrorDescription = "Comm Error [6] - Unknown machine type (Not Euroscale, Not SC10, Not C9/C10)"
                Case 107
                    ErrorDescription = "Comm Error [7] - The communications port opens correctly, but the scale does not answer"
                Case 108
                    ErrorDescription = "Comm Error [8] - C9/C10, Unknown protocol type "
                Case 109
                    ErrorDescription = "Comm Error [9] - C9/C10, Unknown sale configuration type "
                Case 110
                    ErrorDescription = "Comm Error [10] - SC10, Incorrect network path"
                Case 111
                    ErrorDescription = "Comm Error [11] - Error trying to open the series port (the operating system rejects it for some reason)"
                Case 1000
                    ErrorDescription = "Comm Error [1000] - Timeout trying to communicate, repeated attempts have been made to establish communication, but it has not been possible"
                Case 1001
                    ErrorDescription = "Comm Error [1001] - Checksum error, information has arrived from the scale, but with an incorrect checksum"
                Case 1002
                    ErrorDescription = "Comm Error [1002] - Send out of range data"
                Case 1003
                    ErrorDescription = "Comm Error [1003] - The OCX is busy communicating"
                Case 1004
                    ErrorDescription = "Comm Error [1004] - The OCX is not configured"
                Case 1010
                    ErrorDescription = "Comm Error [1010] - Function not supported by the scale, or in the specified operating mode"
                Case 1020
                    ErrorDescription = "Comm Error [1020] - Opening of series port refused by SO"
                Case 1101
                    ErrorDescription = "Comm Error [1101] - File access error"
                Case 1102
                    ErrorDescription = "Comm Error [1102 - Ticket collection cancelled by user"
                Case 6000
                    ErrorDescription = "Comm Error [6000] - Link with Remote Server failed"
                ' Any code with no case of its own, including negative values and gaps such as 19
                ' or 90, still produces text that carries the number.
                Case Else
                    ErrorDescription = "Comm Error  - Error [" & ErrNumber.ToString & "] -  Unknown error"
            End Select
        Catch ex As Exception
            Dim x As Exception = ex
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "ErrorDescription", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            x = Nothing
        Finally
        End Try
    End Function

#Region "Send to Scales"

    ''' <summary>
    ''' Erases each PLU number from StartPLU through EndPLU inclusive, with one Erase_Item call per
    ''' number, and shows progress on the main form. The function result is only assigned in the
    ''' exception handler. A normal run and a configuration failure therefore both return 0, and
    ''' only mOk tells them apart; -1 means an exception was caught.
    ''' </summary>
    Public Function ErasePlusFromScale(ByVal StartPLU As Integer, ByVal EndPLU As Integer, ByVal Scale As cScale) As Long
        Try
            Dim iRes As Integer
            Dim ItemCount As Long
            ' Inserting at index 0 keeps the newest operation at the top of the list, with the
            ' scale name in column 0.
            Dim lvi As ListViewItem = frmMain.lvProgress.Items.Insert(0, Scale.Name)
            Dim ItemBounds As Rectangle
            Dim ItemN As Long

            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    ' For EuroScale the IP address fills column 1, so the status text added next
                    ' lands at SubItems(2), which the later lines overwrite.
                    lvi.SubItems.Add(Scale.IpAdress)
                Case cScale.ScaleType.Pelravio
                Case Else
            End Select
            lvi.SubItems.Add(MUI.UiText(1325) & " ....")

            frmMain.Cursor = Cursors.WaitCursor
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    ' Resetting first clears any earlier configuration. Configuring an already
                    ' configured component fails with the "first reset" error (code 101 after the
                    ' offset).
                    EuroScale.Reset()
                    iRes = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString)
                    If iRes <> 0 Then
                        ' Example: Configure returns 3, this shows ErrorDescription(103), "Comm
                        ' Error [3] - Incorrect TCP/IP parameters", in the row's status column.
                        lvi.SubItems(2).Text = ErrorDescription(100 + iRes)
                        frmMain.Cursor = Cursors.Default
                        EuroScale.Reset()
                        mOk = False
                        ' Leaving the Try skips the whole erase loop. The component has already
                        ' been reset and the cursor restored, so nothing is left configured or
                        ' waiting.
                        Exit Try
                    End If
                Case cScale.ScaleType.Pelravio
                Case Else
            End Select
            lvi.EnsureVisible()

            SendPluProgressBar = New ProgressBar
            ' Places the progress bar over column 2 of the new row. X is moved right by the widths
            ' of columns 0 and 1, and the width and height come from column 2 and the row.
            ItemBounds = lvi.Bounds
            ItemBounds.Width = frmMain.lvProgress.Columns(2).Width
            ItemBounds.X = ItemBounds.X + frmMain.lvProgress.Columns(1).Width + frmMain.lvProgress.Columns(0).Width
            SendPluProgressBar.Parent = frmMain.lvProgress
            SendPluProgressBar.SetBounds(ItemBounds.X, ItemBounds.Y, ItemBounds.Width, ItemBounds.Height)
            SendPluProgressBar.Style = ProgressBarStyle.Continuous
            SendPluProgressBar.Visible = True
            frmMain.Cursor = Cursors.Default
            ' For StartPLU 10 and EndPLU 14, Maximum and ItemCount are both 5. ItemN then counts 1
            ' to 5, so Value ends exactly at Maximum. When EndPLU is one less than StartPLU the
            ' count is 0, the loop body never runs, and the final status reports 0 items.
            SendPluProgressBar.Maximum = EndPLU - StartPLU + 1
            ItemCount = EndPLU - StartPLU + 1

            Dim Item As Integer
            Dim BlockResult As Integer
            For Item = StartPLU To EndPLU
                ' ItemN is a one-based position within the range and is separate from the PLU
                ' number in Item. It drives the progress bar and the "n / total" status text.
                ItemN += 1
                frmMain.tsSlItems.Text = ItemN.ToString
                SendPluProgressBar.Value = ItemN
                Select Case Scale.Type
                    Case cScale.ScaleType.EuroScale
                        BlockResult = 1
                        ' Each PLU number in the range is passed directly as the item to erase.
                        ' Numbers not programmed in the scale are still sent.
                        iRes = EuroScale.Erase_Item(0, Item)
                    Case cScale.ScaleType.Pelravio
                    Case Else
                End Select

                frmMain.tsslblStatus.Text = MUI.UiText(1323) & " " & MUI.UiText(1273) & " " & ItemN.ToString & " / " & ItemCount.ToString
                SendPluProgressBar.Value = ItemN
            Next
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    ' Resetting after the loop releases the connection configuration, so the next
                    ' operation can configure the component again.
                    EuroScale.Reset()
                Case cScale.ScaleType.Pelravio
                Case Else
            End Select
            ' Replaces the in-progress text in the row's status column with the count of items
            ' processed.
            lvi.SubItems(2).Text = ItemN.ToString & " " & MUI.UiText(1273) & " " & MUI.UiText(1324)
            mOk = True
        Catch ex As Exception
            ' Restores the cursor because the exception may have been raised while the wait cursor
            ' was still showing.
            frmMain.Cursor = Cursors.Default
            Dim x As Exception = ex
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "ErasePlusFromScale", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            x = Nothing
            ErasePlusFromScale = -1
        Finally
        End Try

    End Function

    ''' <summary>
    ''' Erases one article from the currently selected EuroScale after a Yes/No confirmation. It
    ''' returns 0 whether the user confirms or declines, and -1 only when an exception is caught.
    ''' </summary>
    Public Function DeleteArticleInEuroScale(ByVal ArticleID As Long) As Long
        Try
            Dim MsgResult As MsgBoxResult
            MsgResult = MsgBox("Naozaj chcete vymazať položku vo váhe ?", MsgBoxStyle.YesNo, "Mazanie položiek")
            If MsgResult = MsgBoxResult.Yes Then
                Dim iRes As Integer
                EuroScale.Reset()
                ' Uses mSelectedScale for the connection, while ResetSelectedEuroscaleScale uses
                ' EpCom.SelectedScale. Callers need both to refer to the intended scale.
                iRes = EuroScale.Configure(0, 0, mSelectedScale.IpAdress & ":" & mSelectedScale.Port)
                Dim Article As New cArticle
                Article.Id = ArticleID
                ' The article object is created with only its Id set, and GetArticle is expected
                ' to fill in the rest, including the Code used below.
                DataStore.GetArticle(Article)
                Debug.Print(Article.Code)
                ' The article's Code, not its database Id, is the item number sent to the scale.
                ' CInt throws on a Code that is not numeric, which ends in the Catch and a return
                ' of -1.
                iRes = EuroScale.Erase_Item(1, CInt(Article.Code)) 'mazanie
                Debug.Print(iRes)
            End If
            ' The results of Configure and Erase_Item go only to debug output, so 0 here does not
            ' confirm the scale accepted the erase.
            Return 0
        Catch Ex As Exception
            Dim x As Exception = Ex
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "DeleteArticleInEuroScale", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message)
            x = Nothing
            Return -1
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Re-establishes the EuroScale configuration for EpCom.SelectedScale, resetting first so
    ''' Configure is not refused as already configured.
    ''' </summary>
    Public Function ResetSelectedEuroscaleScale() As Long
        Try
            EuroScale.Reset()
            ' The Configure result is discarded, so a return of 0 means only that no exception
            ' occurred.
            EuroScale.Configure(0, 0, EpCom.SelectedScale.IpAdress & ":" & EpCom.SelectedScale.Port.ToString)
            Return 0
        Catch Ex As Exception
            Dim x As Exception = Ex
            mOk = False
            x = Nothing
            ' This handler sets mOk and returns -1 but, unlike the other methods, writes nothing
            ' to the error log.
            Return -1
        Finally
        End Try
    End Function

#End Region

#End Region
End Class
