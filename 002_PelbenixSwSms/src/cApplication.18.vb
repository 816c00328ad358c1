' Registers this part of the application object: the constructor sets the fields to fixed defaults
' and then calls Initialize, and event handlers react to the shop collection, the scale
' communication object and an activation timer. The main work is in the NewTicket handler. It
' finds the target scale through the shop, section and scale IDs and picks an output format from
' that scale's text file type. For each ticket item it builds a fixed-width record and adds a row
' to the ticket list view items. It then appends the records to text files in the scale's folder,
' and any exception is sent to the error log.
#Region "Imports"

Imports System.IO
Imports Microsoft.Win32
Imports Pelbenix.Sw.Sms.General.General

#End Region

Partial Public Class cApplication

#Region "variables and objets"


    ''' <summary>
    ''' Fills in the tree node of a newly added shop and attaches it under the shop collection's own
    ''' node. The node key embeds the shop Id, so Id 7 gives "SHO&lt;7&gt;", and keys differ as long
    ''' as Ids differ.
    ''' </summary>
    Private Sub mShops_ShopAdd(ByVal Shop As cShop) Handles mShops.ShopAdd

        ' add the node in the tree
        Shop.Node.Name = "SHO<" & Shop.Id.ToString & ">"
        Shop.Node.Text = Trim(Shop.Name)
        ' The tag keeps the untrimmed name, while the visible text above is trimmed.
        Shop.Node.Tag = Shop.Name
        Shop.Node.StateImageIndex = 0
        ' Every shop node shares the main form's shop context menu.
        Shop.Node.ContextMenuStrip = frmMain.cmsShop
        mShops.Node.Nodes.Add(Shop.Node)

    End Sub

#End Region

#Region "Methods"


    ''' <summary>
    ''' The order matters: all fields are assigned before Initialize runs at the end, so Initialize
    ''' sees these defaults and not Nothing.
    ''' </summary>
    Public Sub New()

        mOk = False
        mVersion = "1.0.0.0"
        mAppName = "EpCom"
        mStartMode = StartModes.Window
        mOffers = New cOffers()
        mHeadingsLegends = New cHeadingLegend()
        mFreeTexts = New cFreetexts()
        mVATs = New cVAT()
        mTares = New cTare()
        mBarcodes = New cBarcodes()
        mArticle = New cArticle()
        mTraceability = New Traceability()
        mCustomer = New Customer()
        mScale = New cScale()
        mCommonScale = New cScale()
        mSection = New cSection()
        mFamily = New cFamily()
        mShop = New cShop()
        mLabel = New cLabel()
        mShops = New cShops()
        mSelectedShop = New cShop()
        mSelectedSection = New cSection()
        mSelectedScale = New cScale()
        mSelectedFamily = New cFamily()
        mSelectedArticle = New cArticle()
        mSelectedLabel = New cLabel()
        mSelectedTraceability = New Traceability()
        EuroScale = New ElbeNix.Garrenia()
        mSerialNumber = ""
        mActivationCode = ""
        mIsInTrialMode = True
        mMachine = New Pelbenix.Licensing.Computer()
        mSettings = New cSettings()
        mPelravio = New cPelravio()
        mDallaza = New DallazaScale()
        ' Reads mAppName, so the app name must be assigned before this line.
        LInfo = New Pelbenix.Licensing.Info(mAppName)
        mAutoTicketReading_Handler_StopAwait = False
        mRequests = New Requests()
        mTicketListViewItems = New TicketListViewItems()
        mWorkingMode = WorkingModes.Agenda
        mAutomaticTicketReadingRunning = False
        mReadingBeforeErasingFinished = False
        mStartAutomaticTicketReadingAfterErasing = False
        mErasePluBeforSending = False
        mErrorArticles = New List(Of cArticle)()
        mEoDemo = False
        mEoPelravio = False
        mEoEuroscale = False
        mEoDallazaArgeo = False
        mEoTickets = False
        mEoTicketsPda = False
        CanContinueReadingTickets = False
        mThisSubKey = ""
        KillAllPlus = False
        disposedValue = False
        SendingNow = False
        ActivationTimer = New System.Windows.Forms.Timer()
        mLabelEditing = False
        ' The language file path is built from the application folder reported by mMain. Nothing
        ' here checks whether the file exists.
        MUIFilePath = mMain.ThisApplicationPath & "\mui\sk-sk.lang"
        AutomaticTicketReaderTimer = New System.Windows.Forms.Timer()
        ManualTicketReaderTimer = New System.Windows.Forms.Timer()
        FinishManualTicketReading = False
        AutoContinueTimer = New System.Windows.Forms.Timer()
        StartQuerying = False
        CounterQuerying = 0
        ' Ingredient lists default to a maximum of 50 entries.
        mMaxIngredientsCount = 50

        ' Runs last, after every object above has been created.
        Initialize()

    End Sub

    ''' <summary>
    ''' Counts timer ticks. On the fifth tick the timer stops, the splash screen closes and
    ''' activation is checked. A CheckActivation result of -1 ends the program. Other ticks only
    ''' increase the counter, and the counter is not reset here.
    ''' </summary>
    Private Sub ActivationTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivationTimer.Tick

        ActivationTimerCount = ActivationTimerCount + 1
        If ActivationTimerCount = 5 Then
            ActivationTimer.Stop()

            SplashScreen1.Close()

            'Exit program if activation was not succesfull
            If CheckActivation() = -1 Then
                mMain.ExitProgram()
            End If
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' Shows the received code in a message box, as the Barcodes, CloseScaleReceived,
    ''' RequestScaleReceived and VersionReceived handlers below also do.
    ''' </summary>
    Private Sub mPelravio_Article10(ByVal Code As String) Handles mPelravio.Article10

        MsgBox(Code)

    End Sub

    Private Sub mPelravio_ArticleReceived(ByVal Data As String) Handles mPelravio.ArticleReceived

    End Sub

    Private Sub mPelravio_Barcodes(ByVal Code As String) Handles mPelravio.Barcodes

        MsgBox(Code)

    End Sub

    Private Sub mPelravio_CloseScaleReceived(ByVal Code As String) Handles mPelravio.CloseScaleReceived

        MsgBox(Code)

    End Sub

    Private Sub mPelravio_HeadingsLegends(ByVal Code As String) Handles mPelravio.HeadingsLegends
        ' this should be caught in cScale (sending label to scale)
    End Sub

    Private Sub mPelravio_HeadingTexts(ByVal Code As String) Handles mPelravio.HeadingTexts
        ' this should be caught in cScale (sending label to scale)
    End Sub

    ''' <summary>
    ''' Reports label sending progress to the main progress bar and, when it exists, to the progress
    ''' bar on the packing form's body items form.
    ''' </summary>
    Private Sub mPelravio_LabelStatus(ByVal Status As Long) Handles mPelravio.LabelStatus
        ' This assignment is outside the Try, so a status outside the bar's Minimum..Maximum range
        ' raises here to the event's caller.
        SendLabelProgressBar.Value = Status
        ' Any failure while updating the packing form's bar, including a missing LabelPacking
        ' object, is swallowed.
        Try
            If Not IsNothing(mLabel.LabelPacking.FormularPrintFormBodyItems) Then
                mLabel.LabelPacking.FormularPrintFormBodyItems.pbSendingStatus.Value = Status
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mPelravio_RequestScaleReceived(ByVal Code As String) Handles mPelravio.RequestScaleReceived
        MsgBox(Code)
    End Sub

    Private Sub mPelravio_VersionReceived(ByVal Version As String) Handles mPelravio.VersionReceived
        MsgBox(Version)
    End Sub

    ''' <summary>
    ''' Turns a batch of tickets read from one scale into file records and list rows. The scale is
    ''' looked up again through the three IDs each time it is used, so an unknown ID throws inside
    ''' the Try and is logged. Scales whose TextFileType is neither V1 nor PDA are ignored.
    ''' </summary>
    Private Sub mShops_NewTicket(ByVal ShopID As Long, ByVal SectionID As Long, ByVal ScaleID As Long, ByVal Tickets As Tickets) Handles mShops.NewTicket
        Select Case mShops(ShopID).Sections(SectionID).Scales(ScaleID).TextFileType
            Case cScale.TextFileTypes.FileType_V1
                ' Any exception in this branch ends it and is logged. List items added before the
                ' failure stay in the list, and nothing is written to the file.
                Try
                    Dim mOrderNumber As String = ""
                    Dim mBatchNumber As String = ""
                    Dim mTicketNumber As String = ""
                    Dim mTicketDate As String = ""
                    Dim mTicketTime As String = ""
                    Dim mPLU As String = ""
                    Dim mPrice As String = ""
                    Dim mWeight As String = ""
                    Dim mDecimalPoint As String = ""
                    Dim mApplyCheckDigits As String = ""
                    ' Check digits are appended to every PLU only when the scale has
                    ' ApplyCheckDigits set. Otherwise an empty string is appended.
                    If mShops(ShopID).Sections(SectionID).Scales(ScaleID).ApplyCheckDigits Then
                        mApplyCheckDigits = mShops(ShopID).Sections(SectionID).Scales(ScaleID).CheckDigits
                    End If
                    Dim mFieldSeparator As String = mShops(ShopID).Sections(SectionID).Scales(ScaleID).FieldSeparator
                    Dim Records As String = ""
                    Dim mFilename As String
                    Dim mStringBuilder As System.Text.StringBuilder
                    For Each mTicket As Ticket In Tickets
                        ' The ticket key is a two-digit year, two-digit month and two-digit day,
                        ' followed by the ticket number padded to six digits. Ticket number 42
                        ' therefore ends in "000042".
                        mTicketNumber = Year(mTicket.TicketDate).ToString.Substring(2, 2) & Month(mTicket.TicketDate).ToString("00") & DateAndTime.Day(mTicket.TicketDate).ToString("00") & mTicket.TicketNumber.ToString("000000")
                        mTicketDate = Year(mTicket.TicketDate).ToString.Substring(2, 2) & Month(mTicket.TicketDate).ToString("00") & DateAndTime.Day(mTicket.TicketDate).ToString("00")
                        ' Time is written as hhmmss with each part padded to two digits.
                        mTicketTime = Hour(mTicket.TicketTime).ToString("00") & Minute(mTicket.TicketTime).ToString("00") & Second(mTicket.TicketTime).ToString("00")
                        For Each mItem As TicketItem In mTicket.Items
                            ' Order and batch numbers come from each item. After the loops,
                            ' mOrderNumber holds the last item's value, and the file search below
                            ' uses it.
                            mOrderNumber = mItem.OrderNumber
                            mBatchNumber = mItem.BatchNumber
                            If mShops(ShopID).Sections(SectionID).Scales(ScaleID).UseEAN13InsteadOfPLU Then
                                ' EAN-13 mode pads the code to 12 digits, so code 123 gives
                                ' "000000000123" followed by any check digits. PLU mode gives
                                ' "000123".
                                mPLU = mItem.ProductCode.ToString("000000000000") & mApplyCheckDigits
                            Else
                                mPLU = mItem.ProductCode.ToString("000000") & mApplyCheckDigits
                            End If
                            ' Values are scaled by the scale's decimal places and then truncated
                            ' by Int. A weight of 1.2349 with 3 weight decimals becomes 1234,
                            ' written as "0001234".
                            mWeight = Int(mItem.Weight * CDec(10 ^ mShops(ShopID).Sections(SectionID).Scales(ScaleID).DecimalPlaceWeight)).ToString("0000000")
                            mPrice = Int(mItem.UnitPrice * CDec(10 ^ mShops(ShopID).Sections(SectionID).Scales(ScaleID).DecimalPlacePrice)).ToString("0000000")
                            ' Despite its name, this field holds the line total scaled by the
                            ' price decimals and padded to nine digits. A total of 12.5 with 2
                            ' decimals gives "000001250".
                            mDecimalPoint = Int((mItem.TotalPrice * CDec(10 ^ mShops(ShopID).Sections(SectionID).Scales(ScaleID).DecimalPlacePrice))).ToString("000000000")
                            ' Field order: order, batch, ticket key, date, time, PLU, weight, unit
                            ' price, total. The separator follows every field except the last,
                            ' which ends with CRLF.
                            Dim mRecord As String = mOrderNumber & mFieldSeparator
                            mRecord &= mBatchNumber & mFieldSeparator
                            mRecord &= mTicketNumber & mFieldSeparator
                            mRecord &= mTicketDate & mFieldSeparator
                            mRecord &= mTicketTime & mFieldSeparator
                            mRecord &= mPLU & mFieldSeparator
                            mRecord &= mWeight & mFieldSeparator
                            mRecord &= mPrice & mFieldSeparator
                            mRecord &= mDecimalPoint & vbCrLf
                            Records &= mRecord
                            Debug.Print(mRecord)
                            Dim myItem As New ListViewItem()
                            ' The first column shows the scale number padded to two digits in
                            ' brackets, followed by the scale name.
                            myItem.Text = "[" & mShops(ShopID).Sections(SectionID).Scales(ScaleID).Number.ToString("00") & "] " & mShops(ShopID).Sections(SectionID).Scales(ScaleID).Name
                            myItem.SubItems.Add(mTicketNumber)
                            myItem.SubItems.Add(mOrderNumber)
                            myItem.SubItems.Add(mBatchNumber)
                            myItem.SubItems.Add(mTicket.TicketDate.ToShortDateString)
                            myItem.SubItems.Add(mTicket.TicketTime.ToShortTimeString)
                            myItem.SubItems.Add(mItem.ProductCode.ToString)
                            myItem.SubItems.Add(mItem.Weight)
                            ' The row's tag carries the ticket Id, so each line can be traced back
                            ' to its ticket.
                            myItem.Tag = mTicket.Id
                            ' When TicketListViewItems is empty, its LastKey is reset to 0 before
                            ' the add.
                            If TicketListViewItems.Count = 0 Then
                                TicketListViewItems.LastKey = 0
                            End If
                            mTicketListViewItems.Add(myItem)

                        Next

                    Next


                    mFilename = ""
                    ' The default target is FolderPath\FileName("").txt. It is kept when no such
                    ' file exists or when the file was created today, and in both cases the
                    ' records are appended.
                    mFilename = mShops(ShopID).Sections(SectionID).Scales(ScaleID).FolderPath & "\" & mShops(ShopID).Sections(SectionID).Scales(ScaleID).FileName("") & ".txt"

                    If File.Exists(mFilename) Then
                        If File.GetCreationTime(mFilename).Date = Now.Date Then
                            'subor existuje a bol vytvoreny dnes, povodny nazov ok
                            mFilename = mShops(ShopID).Sections(SectionID).Scales(ScaleID).FolderPath & "\" & mShops(ShopID).Sections(SectionID).Scales(ScaleID).FileName("") & ".txt"

                        Else
                            ' hladame navysssi dnesny cislovany subor, alebo prvy verzion pre dnesny subor
                            Dim mIncrement As Integer = 1
                            ' Set when a numbered file's suffix equals the highest number found so
                            ' far at that moment. It bumps the final suffix by one.
                            Dim mTicketTimeExists As Boolean = False
                            Dim mDir As New System.IO.DirectoryInfo(mShops(ShopID).Sections(SectionID).Scales(ScaleID).FolderPath)
                            ' Only .txt files in the scale folder are examined, in the order
                            ' GetFiles returns them.
                            Dim mDirInfoArray() As System.IO.FileInfo = mDir.GetFiles("*.txt").ToArray()
                            For Each mFileInfo As System.IO.FileInfo In mDirInfoArray
                                ' Only files named "<last order number>_..." are considered.
                                If mFileInfo.Name.StartsWith(mOrderNumber & "_") Then
                                    ' mame rovnaky mOrderNumber, hladame uz existujuci dnesny
                                    If mFileInfo.CreationTime.Date = Now.Date Then
                                        ' nasli sme dnesny subor s rovnakym mOrderNumber
                                        mFilename = mShops(ShopID).Sections(SectionID).Scales(ScaleID).FolderPath & "\" & Path.GetFileNameWithoutExtension(mFileInfo.Name) & ".txt"
                                        ' Zero marks that a file for this order created today was
                                        ' found. Its name is kept and the suffix logic below is
                                        ' skipped.
                                        mIncrement = 0
                                        Exit For
                                    Else
                                        ' Takes the text between "<order>_" and the extension.
                                        ' With order "A12", the file "A12_3.txt" yields "3". Parts
                                        ' that are not numeric are ignored.
                                        Dim mStringSerial As String = mFileInfo.Name.Substring(mOrderNumber.Length + 1, Path.GetFileNameWithoutExtension(mFileInfo.Name).Length - mOrderNumber.Length - 1)

                                        If IsNumeric(mStringSerial) Then
                                            ' Example: with files A12_1 and then A12_3 from
                                            ' earlier days, A12_1 matches the start value 1 and
                                            ' sets the flag, and A12_3 raises mIncrement to 3. The
                                            ' flag then gives suffix 4.
                                            If CType(mStringSerial, Integer) > mIncrement Then
                                                mIncrement = CType(mStringSerial, Integer)
                                            ElseIf CType(mStringSerial, Integer) = mIncrement Then
                                                mTicketTimeExists = True
                                            End If
                                        End If

                                    End If


                                End If

                            Next
                            If mIncrement > 0 Then
                                If mTicketTimeExists Then
                                    mIncrement = mIncrement + 1
                                End If

                                ' The numbered name is built from FileName(""), not from the order
                                ' number used in the search, plus "_" and the suffix.
                                mFilename = mShops(ShopID).Sections(SectionID).Scales(ScaleID).FolderPath & "\" & mShops(ShopID).Sections(SectionID).Scales(ScaleID).FileName("") & "_" & mIncrement.ToString & ".txt"
                            Else
                                ' nasli sme dnesny povodny
                            End If
                        End If
                    Else
                        ' povodny nazov je ok
                    End If
                    mStringBuilder = New System.Text.StringBuilder()
                    mStringBuilder.Append(Records)
                    ' Opens in append mode with the system default encoding and creates the file
                    ' if it is missing. An empty batch still creates or touches the file.
                    Using mStrWriter As New StreamWriter(mFilename, True, System.Text.Encoding.Default)
                        mStrWriter.Write(mStringBuilder.ToString)
                    End Using

                Catch ex As Exception
                    ' Failures are logged with the exception's source and message only; the batch
                    ' is not retried.
                    iLog.SaveErrLog("cApplication.vb", "mShops_NewTicket", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                End Try
            ' PDA format writes one file per ticket. An exception stops the loop, and files
            ' already written for earlier tickets remain.
            Case cScale.TextFileTypes.FileType_PDA
                Try
                    Dim mOrderNumber As String = ""
                    Dim mBatchNumber As String = ""
                    Dim mTicketNumber As String = ""
                    Dim mTicketDate As String = ""
                    Dim mTicketTime As String = ""
                    Dim mPLU As String = ""
                    Dim mWeight As String = ""
                    Dim mQuantityText As String = ""
                    Dim mPrice As String = ""
                    Dim mTotalAmount As String = ""
                    Dim mArticlename As String = ""
                    Dim mLineNumber As String = ""


                    ' These placeholders fill the fixed columns of the PDA record. The separator
                    ' stays empty, so fields are written back to back and their widths alone
                    ' define the layout.
                    Dim mX As String = "A"
                    Dim mCNO As String = "CNO"
                    Dim mTTTTTT As String = "TTTTTTTTTTTT"
                    Dim mCCCCCC As String = "CCCCCCCC"
                    Dim mPPPPPPP As String = "00000"
                    Dim mPPPPPPPPPPPPPPPPPPPP As String = "PPPPPPPPPPPPPPPPPPPP"
                    Dim mHH As String = "01"
                    Dim mApplyCheckDigits As String = ""
                    If mShops(ShopID).Sections(SectionID).Scales(ScaleID).ApplyCheckDigits Then
                        mApplyCheckDigits = mShops(ShopID).Sections(SectionID).Scales(ScaleID).CheckDigits
                    End If
                    Dim mFieldSeparator As String = ""
                    Dim AllRecords As String = ""
                    Dim mFilename As String

                    For Each mTicket As Ticket In Tickets
                        ' Cleared for every ticket because each ticket gets its own file.
                        AllRecords = ""
                        Debug.Print("********************************************")
                        Debug.Print("*********    TICKET          ***************")
                        Debug.Print("********************************************")
                        Debug.Print("Ticket number >>> " & mTicket.TicketNumber.ToString)
                        Debug.Print("Section >>> " & mTicket.SectionNumber.ToString)
                        Debug.Print("Vendor >>> " & mTicket.OperatorNumber.ToString)
                        Debug.Print("No of Lines >>> " & mTicket.NumberOfItems.ToString)
                        Debug.Print("Positive >>> " & mTicket.Positive.ToString)
                        Debug.Print("Total amount (without decimals) >>> " & mTicket.TotalPrice.ToString)
                        Debug.Print("Time issued (hhmm format) >>> " & mTicket.TicketTime.ToLongTimeString)
                        Debug.Print("Date issued (ddmmyy format) >>> " & mTicket.TicketDate.ToLongDateString)
                        Debug.Print("Cancelled Ticket Flag if the value is 1 >>> " & mTicket.Cancelled.ToString)
                        ' Unlike V1, the ticket number here is only the six-digit number, without
                        ' a date prefix.
                        mTicketNumber = mTicket.TicketNumber.ToString("000000")
                        Debug.Print("       ********************************************")
                        Debug.Print("       *********    LINES          ***************")
                        Debug.Print("       ********************************************")
                        ' Counts the lines within one ticket, so only the first list row shows the
                        ' ticket number.
                        Dim mCounter As Integer = 1
                        For Each mItem As TicketItem In mTicket.Items
                            Debug.Print("           TicketID >>> " & mItem.TicketId.ToString)
                            Debug.Print("           Ticket Number >>> " & mItem.TicketNumber.ToString)
                            Debug.Print("           Weight / Count >>> " & mItem.Weight.ToString)
                            Debug.Print("           Unit price >>> " & mItem.UnitPrice.ToString)
                            Debug.Print("           Amount of the line (without decimals) >>> " & mItem.TotalPrice.ToString)
                            Debug.Print("           Line number >>> " & mItem.LineNumber.ToString)
                            Debug.Print("           Code of the item sold >>> " & mItem.ProductCode.ToString)
                            Debug.Print("           Item's price >>> " & mItem.UnitPrice.ToString)
                            Debug.Print("           Weighed / Not Weighed >>> " & mItem.Weighed.ToString)
                            Debug.Print("           Positive or Negative >>> " & mItem.Positive.ToString)
                            Debug.Print("           Cancelled / Not Cancelled >>> " & mItem.Canceled.ToString)
                            Debug.Print("           Bovine Card >>> " & mItem.BovineCard.ToString)
                            Debug.Print("                   ************************************")
                            mLineNumber = mItem.LineNumber.ToString()
                            mOrderNumber = mItem.OrderNumber
                            mBatchNumber = mItem.BatchNumber
                            If mShops(ShopID).Sections(SectionID).Scales(ScaleID).UseEAN13InsteadOfPLU Then
                                mPLU = mItem.ProductCode.ToString("000000000000") & mApplyCheckDigits
                            Else

                                mPLU = mItem.ProductCode.ToString("000000") & mApplyCheckDigits
                            End If
                            ' Weighed items use the scaled weight, padded to at least six digits.
                            ' With 3 weight decimals, 0.5 becomes "000500" and the text "0.5 kg"
                            ' (CStr uses the current culture's decimal separator).
                            If mItem.Weighed = True Then
                                mWeight = Int(mItem.Weight * CDec(10 ^ mShops(ShopID).Sections(SectionID).Scales(ScaleID).DecimalPlaceWeight)).ToString.PadLeft(6, "0")
                                Try
                                    mQuantityText = CStr(mItem.Weight) & " kg"
                                Catch
                                End Try
                            Else
                                ' Counted items multiply the scaled count by 1000. With 0 weight
                                ' decimals, a count of 2 becomes "002000", and the text divides it
                                ' back to "2 ks". PadLeft never truncates, so large values widen
                                ' the field.
                                mWeight = (Int(mItem.Weight * CDec(10 ^ mShops(ShopID).Sections(SectionID).Scales(ScaleID).DecimalPlaceWeight)) * 1000).ToString.PadLeft(6, "0")
                                Try
                                    mQuantityText = (CType(mWeight, Integer) / 1000).ToString & " ks"
                                Catch
                                End Try
                            End If
                            mPrice = Int(mItem.UnitPrice * CDec(10 ^ mShops(ShopID).Sections(SectionID).Scales(ScaleID).DecimalPlacePrice)).ToString("0000000")
                            mTotalAmount = Int(mItem.TotalPrice * CDec(10 ^ mShops(ShopID).Sections(SectionID).Scales(ScaleID).DecimalPlacePrice)).ToString("000000000")

                            ' The article name is looked up from the data store by shop, scale and
                            ' product code.
                            Dim objArticle As New cArticle
                            objArticle.ShopID = ShopID
                            objArticle.Scale.Id = ScaleID
                            objArticle.Code = mItem.ProductCode
                            PublicVariables.DataStore.GetScalesArticleFromCode(objArticle)
                            If objArticle.OK Then
                                mArticlename = objArticle.Name
                                ' The name is cut or space-padded to exactly 12 characters to fill
                                ' the text column. An article that is not found gets twelve
                                ' question marks.
                                If objArticle.Name.Length < 12 Then
                                    mTTTTTT = objArticle.Name.PadRight(12, " ")
                                ElseIf objArticle.Name.Length >= 12 Then
                                    mTTTTTT = Left(objArticle.Name, 12)
                                End If

                            Else
                                mArticlename = "????????????"
                                mTTTTTT = "????????????"
                            End If
                            mCNO = mTicket.OperatorNumber.ToString("000")
                            mCNO = "001"
                            mCCCCCC = "00000000"
                            mPPPPPPPPPPPPPPPPPPPP = "                    "
                            Dim mRecord As String = mX & mFieldSeparator
                            mRecord &= mCNO & mFieldSeparator
                            mRecord &= mTTTTTT & mFieldSeparator
                            ' The PLU is left-padded to 13 characters. A six-digit PLU 123 without
                            ' check digits becomes "0000000000123". A longer value is kept whole.
                            mRecord &= mPLU.PadLeft(13, "0") & mFieldSeparator
                            mRecord &= mWeight & mFieldSeparator
                            mRecord &= mPrice & mFieldSeparator
                            mRecord &= mCCCCCC & mFieldSeparator
                            mRecord &= mPPPPPPP & mFieldSeparator
                            mRecord &= mPPPPPPPPPPPPPPPPPPPP & mFieldSeparator
                            ' The record ends with the fixed "01" column and CRLF.
                            mRecord &= mHH & vbCrLf
                            ' For a cancelled ticket the records are only printed, so its .pda
                            ' file is still opened but receives no records. List rows are still
                            ' added.
                            If Not mTicket.Cancelled Then
                                AllRecords &= mRecord
                                Debug.Print(mRecord)
                            Else
                                Debug.Print("### CANCELED ###     " & mRecord)
                            End If

                            Dim myItem As New ListViewItem()
                            myItem.Text = "[" & mShops(ShopID).Sections(SectionID).Scales(ScaleID).Number.ToString("00") & "] " & mShops(ShopID).Sections(SectionID).Scales(ScaleID).Name
                            ' After the first line of a ticket, the ticket number column is left
                            ' blank so that the lines group visually.
                            If mCounter > 1 Then mTicketNumber = ""
                            myItem.SubItems.Add(mTicket.TicketDate.ToShortDateString)
                            myItem.SubItems.Add(mTicket.TicketTime.ToShortTimeString)
                            myItem.SubItems.Add(mTicketNumber)
                            myItem.SubItems.Add(mLineNumber)
                            ' The product code is padded to four digits and joined to the article
                            ' name with "#".
                            myItem.SubItems.Add(mItem.ProductCode.ToString("0000") & "#" & mArticlename)
                            If mItem.Weighed Then
                                ' The unit price is shown with two decimals and a leading zero.
                                ' The unit column says €/kg for weighed items and € for counted
                                ' ones.
                                myItem.SubItems.Add(FormatNumber(mItem.UnitPrice, 2, TriState.True, TriState.UseDefault, TriState.UseDefault))
                                myItem.SubItems.Add("€/kg")
                            Else
                                myItem.SubItems.Add(FormatNumber(mItem.UnitPrice, 2, TriState.True, TriState.UseDefault, TriState.UseDefault))
                                myItem.SubItems.Add("€")
                            End If

                            myItem.SubItems.Add(mQuantityText)
                            myItem.SubItems.Add(FormatNumber(mItem.TotalPrice, 2, TriState.True, TriState.UseDefault, TriState.UseDefault))
                            myItem.SubItems.Add("€")
                            myItem.Tag = mTicket.Id
                            ' A cancelled line is only coloured; its record is still written when
                            ' the ticket itself is not cancelled.
                            If mItem.Canceled Then
                                myItem.BackColor = System.Drawing.Color.MistyRose
                            End If
                            ' Same LastKey reset as in the V1 branch.
                            If TicketListViewItems.Count = 0 Then
                                TicketListViewItems.LastKey = 0
                            End If
                            mTicketListViewItems.Add(myItem)
                            mCounter = mCounter + 1

                        Next

                        ' zapis do suboru
                        Dim mfilename1 = mShops(ShopID).Sections(SectionID).Scales(ScaleID).FolderPath & "\" & PublicVariables.GetTimeStamp(Now) & "#" & mTicket.TicketNumber.ToString("000000") & ".pda"
                        ' The file name is FolderPath, then the current timestamp from
                        ' GetTimeStamp, then "#", the six-digit ticket number and ".pda". Append
                        ' mode means a repeated name adds to the existing file.
                        Dim mStringBuilder As New System.Text.StringBuilder()
                        mStringBuilder.Append(AllRecords)
                        Using writer As New System.IO.StreamWriter(mfilename1, True, System.Text.Encoding.Default)
                            writer.Write(mStringBuilder.ToString())
                        End Using
                    Next

                    mFilename = ""

                    mFilename = mShops(ShopID).Sections(SectionID).Scales(ScaleID).FolderPath & "\" & mShops(ShopID).Sections(SectionID).Scales(ScaleID).TextFileName & ".pda"
                    If File.Exists(mFilename) Then

                    Else

                    End If

                Catch ex As Exception
                    ' Logged the same way as in the V1 branch.
                    iLog.SaveErrLog("cApplication.vb", "mShops_NewTicket", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
                End Try
        End Select

    End Sub


#End Region

End Class
