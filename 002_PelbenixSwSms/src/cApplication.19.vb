' Drives ticket reading from scales through timers and events. The automatic timer walks shops,
' sections and scales and starts reading on the first scale that has automatic reading and has not
' finished this round. The TicketsReadingFinished handler then marks that scale done and sets the
' shared CanContinueReadingTickets flag again, so the next tick moves on. The manual timer starts
' a read or an erase on the selected scale, and the handler's FinishManualTicketReading flag makes
' that timer stop and restore the toolbar buttons. Other handlers reconnect EuroScale after
' repeated querying ticks and set device limits when the selected scale changes.
Option Explicit On
Partial Public Class cApplication

    Enum StartModes As Int64
        Window = 1
        TrayIcon = 2
    End Enum

    Enum WorkingModes As Int64
        None = 0
        Agenda = 1
        Tickets = 2
    End Enum

    Enum PluToSend As Int64
        All = 1
        Selected = 2
        Modified = 3
    End Enum

    ''' <summary>
    ''' Finds the scale by shop, section and scale IDs used as string keys, marks it finished and
    ''' restores its default node colours. A manual read clears its own flag and sets both
    ''' mReadingBeforeErasingFinished and FinishManualTicketReading. A manual erase sets only
    ''' FinishManualTicketReading. Any other case is an automatic read, so CanContinueReadingTickets
    ''' is set for the next automatic tick.
    ''' </summary>
    Private Sub mShops_TicketsReadingFinished(ByVal ShopID As Long, ByVal SectionID As Long, ByVal ScaleID As Long, ByVal WithError As Boolean, ByVal ErrorNumber As Int32) Handles mShops.TicketsReadingFinished

        mShops(CStr(ShopID)).Sections(CStr(SectionID)).Scales(CStr(ScaleID)).ReadingTicketsFinished = True
        mShops(CStr(ShopID)).Sections(CStr(SectionID)).Scales(CStr(ScaleID)).Node.BackColor = Color.White
        mShops(CStr(ShopID)).Sections(CStr(SectionID)).Scales(CStr(ScaleID)).Node.ForeColor = Color.Black

        Debug.Print("TicketsReadingFinished ScaleID= " + ScaleID.ToString())

        If (mShops(CStr(ShopID)).Sections(CStr(SectionID)).Scales(CStr(ScaleID)).ManualTicketReading = True) Then
            mShops(CStr(ShopID)).Sections(CStr(SectionID)).Scales(CStr(ScaleID)).ManualTicketReading = False
            mReadingBeforeErasingFinished = True
            FinishManualTicketReading = True
        ElseIf (mShops(CStr(ShopID)).Sections(CStr(SectionID)).Scales(CStr(ScaleID)).ManualErasingTicketsAndTotals = True) Then
            mShops(CStr(ShopID)).Sections(CStr(SectionID)).Scales(CStr(ScaleID)).ManualErasingTicketsAndTotals = False
            FinishManualTicketReading = True
        Else
            CanContinueReadingTickets = True
        End If

    End Sub

    ''' <summary>
    ''' Starts at most one scale per tick. The flag is cleared here and set again only by the
    ''' finished handler, by the end of a round or on an exception, so ticks in between do nothing.
    ''' </summary>
    Private Sub AutomaticTicketReaderTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutomaticTicketReaderTimer.Tick

        If CanContinueReadingTickets Then

            CanContinueReadingTickets = False

            Try

                For Each oShop As cShop In mShops
                    For Each oSection As cSection In oShop.Sections
                        For Each oScale As cScale In oSection.Scales
                            ' Skips scales already done this round or without automatic reading.
                            ' For example, with scales A done, B not automatic and C automatic and
                            ' not done, this tick starts C and leaves.
                            If Not oScale.ReadingTicketsFinished Then
                                If oScale.AutoTicketReading Then

                                    oScale.Node.BackColor = Color.LightSlateGray
                                    oScale.Node.ForeColor = Color.White

                                    ' The status text is kept in Tag and shown only in Tickets
                                    ' working mode.
                                    frmMain.lblContent.Tag = MUI.UiText(1493) & oScale.Name

                                    ' Global settings replace the scale's batch and order numbers
                                    ' and decimal places before reading starts.
                                    If mSettings.UseGlobalBatchNumber Then
                                        oScale.LastBatchNumber = mSettings.LastGlobalBatchNumber
                                    End If
                                    If mSettings.UseGlobalOrderNumber Then
                                        oScale.LastOrderNumber = mSettings.LastGlobalOrderNumber
                                    End If
                                    If oScale.UseGlobalDecPlaceForWeight Then
                                        oScale.DecimalPlaceWeight = mSettings.WeightDecimalPoint
                                    End If
                                    If oScale.UseGlobalDecPlaceForPrice Then
                                        oScale.DecimalPlacePrice = mSettings.PriceDecimalPoints
                                    End If

                                    oScale.StartReadingTickets()

                                    If EpCom.WorkingMode = WorkingModes.Tickets Then
                                        frmMain.lblContent.Text = CStr(frmMain.lblContent.Tag)
                                    End If
                                    ' Jumps past the reset loop, so the flag stays False until
                                    ' this scale reports it has finished.
                                    GoTo exit1
                                End If
                            End If
                        Next
                    Next
                Next

                ' Reached only when no scale was started. Clearing every finished flag lets the
                ' next tick begin a new round from the first scale.
                For Each oShop As cShop In mShops
                    For Each oSection As cSection In oShop.Sections
                        For Each oScale As cScale In oSection.Scales
                            oScale.ReadingTicketsFinished = False
                        Next
                    Next
                Next

                CanContinueReadingTickets = True

            Catch ex As System.Exception
                ' On an exception the flag is set again so the timer can keep working.
                CanContinueReadingTickets = True
            End Try

exit1:
        Else
        End If

    End Sub

    ''' <summary>
    ''' Batch and order numbers are copied from the global settings only where the settings use
    ''' the global ones, as in the automatic reading.
    ''' </summary>
    Private Sub ManualTicketReaderTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualTicketReaderTimer.Tick

        ' Uses the same flag as the automatic timer, so no manual action starts while it is False.
        ' The finished handler does not set it again after manual reads or erasures.
        If CanContinueReadingTickets Then

            CanContinueReadingTickets = False

            Try

                ' For an erase, the flag is cleared on mSelectedScale and set on the scale found
                ' through the shop collection, with manual reading cleared, so the finished
                ' handler takes its erase branch.
                If (mSelectedScale.ManualErasingTicketsAndTotals = True) Then
                    mSelectedScale.ManualErasingTicketsAndTotals = False
                    Debug.Print("Manual TicketsErasing A")
                    mShops(mSelectedScale.ShopID).Sections(mSelectedScale.Section.Id).Scales(mSelectedScale.Id).ManualTicketReading = False
                    mShops(mSelectedScale.ShopID).Sections(mSelectedScale.Section.Id).Scales(mSelectedScale.Id).ManualErasingTicketsAndTotals = True
                    mShops(mSelectedScale.ShopID).Sections(mSelectedScale.Section.Id).Scales(mSelectedScale.Id).StartReadingTickets()
                Else
                    Debug.Print("Manual TicketsReading B")
                    ' Marks a manual read so the finished handler sets FinishManualTicketReading.
                    ' Unlike the automatic path, decimal places are not copied from the settings
                    ' here.
                    mShops(mSelectedScale.ShopID).Sections(mSelectedScale.Section.Id).Scales(mSelectedScale.Id).ManualTicketReading = True
                    If mSettings.UseGlobalBatchNumber Then mShops(mSelectedScale.ShopID).Sections(mSelectedScale.Section.Id).Scales(mSelectedScale.Id).LastBatchNumber = mSettings.LastGlobalBatchNumber
                    If mSettings.UseGlobalOrderNumber Then mShops(mSelectedScale.ShopID).Sections(mSelectedScale.Section.Id).Scales(mSelectedScale.Id).LastOrderNumber = mSettings.LastGlobalOrderNumber
                    mShops(mSelectedScale.ShopID).Sections(mSelectedScale.Section.Id).Scales(mSelectedScale.Id).StartReadingTickets()

                End If

            Catch ex As System.Exception
                ' An exception ends the manual run on this same tick.
                CanContinueReadingTickets = True
                FinishManualTicketReading = True
            End Try

        Else
        End If

        ' Checked on every tick, whether or not a read started, so the timer stops once the
        ' handler or an exception sets the flag. All buttons except stop-automatic are enabled
        ' again.
        If FinishManualTicketReading Then
            ManualTicketReaderTimer.Stop()
            Debug.Print("Finish manual TicketsReading")
            FinishManualTicketReading = False

            frmMain.tsBtnStartAutomaticTicketReading2.Enabled = True
            frmMain.tsBtnStopAutomaticTicketReading2.Enabled = False
            frmMain.tsBtnManualReadTickets2.Enabled = True
            frmMain.tsBtnManualClearTickets2.Enabled = True
            frmMain.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Counts ticks while StartQuerying is set. On the fifth tick EuroScale is reset and configured
    ''' with the selected scale's address as "ip:port", and the count returns to zero. For example,
    ''' counts 1 to 4 do nothing and count 5 reconnects.
    ''' </summary>
    Private Sub AutoContinueTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoContinueTimer.Tick
        If StartQuerying = True Then

            CounterQuerying = CounterQuerying + 1
            If (CounterQuerying >= 5) Then
                Debug.Print("AutoRestart")
                EuroScale.Reset()
                EuroScale.Configure(0, 0, mSelectedScale.IpAdress + ":" + mSelectedScale.Port.ToString)
                CounterQuerying = 0
            End If
        End If

    End Sub

    Private Sub mSelectedScale_ScaleIdChanged() Handles mSelectedScale.ScaleIdChanged

        ' For a Dallaza scale with no device, the limits and the current device are left as they
        ' were.
        If mSelectedScale.Type = cScale.ScaleType.DallazaArgeo Then
            If IsNothing(mDallaza) = False Then

                ' The Dallaza device becomes the current device and supplies its ingredient and
                ' product limits.
                mActualDevice = mDallaza
                mSelectedScale.MAXIngredientsCount = mDallaza.MAX_IngredientsCount
                mSelectedScale.MAXProductsCount = mDallaza.MAX_ProductsCount
                ' Allows at most 50 ingredients per PLU on Dallaza scales.
                mSelectedScale.MAXIngredientsPerPLUCount = 50
            End If
        Else
            ' Any other scale type has no current device and zero limits.
            mActualDevice = Nothing

            mSelectedScale.MAXIngredientsCount = 0
            mSelectedScale.MAXProductsCount = 0
            mSelectedScale.MAXIngredientsPerPLUCount = 0
        End If
    End Sub

    Private Sub mSelectedScale_ScaleArticlesListed() Handles mSelectedScale.ScaleArticlesListed
        ' Listing the scale's articles refreshes the Dallaza memory status on the main form for
        ' all PLUs.
        frmMain.DoDallazaScaleMemoryStatus(PluToSend.All, False)
    End Sub

End Class
