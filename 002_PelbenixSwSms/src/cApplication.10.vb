' Pushes free texts, barcode formats and label layouts from stored configuration to one scale at a
' time, and reports each attempt as a new top row in the main form's progress list. All three
' functions follow the same path. Each refuses to start while the shared SendingNow flag is set,
' then opens the row and a wait cursor, connects by scale type (a network EuroScale through
' EuroScale.Configure, a serial Pelravio through mPelravio.RequestScale), fills a transfer object,
' sends it, releases the device and writes the outcome into the row's status column. The shared
' mOk field receives the device result and is True only when the send returned 0. The function's
' own return value is 0, or -1 after an exception. SendingNow is cleared on every exit path after
' the Try is entered; otherwise later calls would return at once without sending.
Imports ElbeNix
Imports ilog.cLog
Imports imid.cDataStore
Imports ismui.cMUIID
Imports isdo.cDataSource

Partial Public Class cApplication

    'generic

    Public Function SendScalesFreeTextsToScale(ByVal CommonData As Boolean, ByVal Scale As cScale) As Long
        ' Sends the ten free texts of either the common scale or the given scale, after optional
        ' character substitution. The five headings come from FreeTexts(1) to (5) and the five
        ' legends from FreeTexts(6) to (10). Device failures are reported through the progress row
        ' and mOk; the returned Long only separates normal completion (0) from an exception (-1).
        Const ProcName As String = "SendScalesFreeTextsToScale"

        ' Reentry guard: while another transfer is running, the call returns at once with the
        ' default 0 and leaves mOk and the progress list unchanged.
        If SendingNow Then
            Exit Function
        End If

        Try

            ' Set inside the Try so that the Catch can clear it again if anything below throws.
            SendingNow = True

            Dim ListItm As ListViewItem
            Dim SendData As Garrenia_HeadingLegend
            Dim RetVal As Integer

            ' Inserting at index 0 keeps the newest attempt on top. Column 0 holds the scale name
            ' and column 1 the IP address, so the status text added next is the SubItems(2) that
            ' is overwritten later.
            ListItm = frmMain.lvProgress.Items.Insert(0, Scale.Name)
            With Scale
                Select Case .Type
                    Case cScale.ScaleType.EuroScale
                        ListItm.SubItems.Add(.IpAdress)
                End Select
                ' The initial status is UiText(1323), the same section title UiText(1543) that
                ' prefixes the result, and trailing dots; it stays until the result replaces it.
                ListItm.SubItems.Add(MUI.UiText(1323) & " " & MUI.UiText(1543) & " ....")
            End With
            ' The wait cursor covers only the connection step; it goes back to Default before the
            ' data is loaded, and also on the configuration-failure and exception paths.
            frmMain.Cursor = Cursors.WaitCursor

            With Scale
                Select Case .Type
                    Case cScale.ScaleType.EuroScale
                        ' Reset runs before Configure so the EuroScale object starts clean, and
                        ' Configure gets the target as IpAdress, a colon and Port.
                        EuroScale.Reset()
                        RetVal = EuroScale.Configure(0, 0, .IpAdress & ":" & .Port.ToString)
                        ' A nonzero RetVal is an error and is looked up as ErrorDescription(100 +
                        ' RetVal), which keeps configuration errors in a range apart from send
                        ' errors; a Configure result of 3 is shown as description 103. The Exit
                        ' Function still passes through Finally, so the function returns 0 here,
                        ' with mOk False as the only failure signal.
                        If RetVal Then
                            ListItm.SubItems(2).Text = MUI.UiText(1543) & ": " & ErrorDescription(100 + RetVal)
                            frmMain.Cursor = Cursors.Default
                            EuroScale.Reset()

                            mOk = False
                            SendingNow = False
                            Exit Function
                        End If

                End Select
            End With

            frmMain.Cursor = Cursors.Default

            ' CommonData picks the shared mCommonScale with Mode 0; otherwise the scale's own
            ' texts are sent with Mode 1. In both cases DataStore.GetFreeTexts reloads the chosen
            ' collection first, so the texts sent are what the store returns at this moment.
            If CommonData Then
                DataStore.GetFreeTexts(mCommonScale.FreeTexts)
                With SendData
                    .Mode = 0
                    ' Number comes from the same object as the texts, so a common send carries
                    ' mCommonScale.Number rather than the target scale's number.
                    .Number = mCommonScale.Number
                    .Heading1 = mCommonScale.FreeTexts(1)
                    .Heading2 = mCommonScale.FreeTexts(2)
                    .Heading3 = mCommonScale.FreeTexts(3)
                    .Heading4 = mCommonScale.FreeTexts(4)
                    .Heading5 = mCommonScale.FreeTexts(5)
                    .Legend1 = mCommonScale.FreeTexts(6)
                    .Legend2 = mCommonScale.FreeTexts(7)
                    .Legend3 = mCommonScale.FreeTexts(8)
                    .Legend4 = mCommonScale.FreeTexts(9)
                    .Legend5 = mCommonScale.FreeTexts(10)
                End With
            Else
                DataStore.GetFreeTexts(Scale.FreeTexts)
                With SendData
                    .Mode = 1
                    .Number = Scale.Number
                    .Heading1 = Scale.FreeTexts(1)
                    .Heading2 = Scale.FreeTexts(2)
                    .Heading3 = Scale.FreeTexts(3)
                    .Heading4 = Scale.FreeTexts(4)
                    .Heading5 = Scale.FreeTexts(5)
                    .Legend1 = Scale.FreeTexts(6)
                    .Legend2 = Scale.FreeTexts(7)
                    .Legend3 = Scale.FreeTexts(8)
                    .Legend4 = Scale.FreeTexts(9)
                    .Legend5 = Scale.FreeTexts(10)
                End With
            End If

            ' The ten F fields are zeroed on every send, whichever source filled the texts.
            With SendData
                .FHeading1 = 0
                .FHeading2 = 0
                .FHeading3 = 0
                .FHeading4 = 0
                .FHeading5 = 0
                .FLegend1 = 0
                .FLegend2 = 0
                .FLegend3 = 0
                .FLegend4 = 0
                .FLegend5 = 0
            End With

            ' Up to three passes run in this order: the RemoveOnlyCharacters_Dlzne map of
            ' acute-accented and a few other letters, the RemoveOnlyCharacters_Makcene map of
            ' caron letters, then ConvertToScaleChars. Each fixed map first replaces its lowercase
            ' letters and then their uppercase forms with plain ASCII letters. With both flags
            ' set, "Čaj ľúbý" becomes "Čaj ľuby" after the first pass and "Caj luby" after the
            ' second.
            If Scale.RemoveOnlyCharacters_Dlzne Then
                ' If a text is Nothing its Replace throws and the exception is swallowed. Fields
                ' earlier in the sequence stay converted, while that field and every later one
                ' keep their text for this pass.
                Try
                    With SendData

                        .Heading1 = .Heading1.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        .Heading1 = .Heading1.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                        .Heading2 = .Heading2.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        .Heading2 = .Heading2.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                        .Heading3 = .Heading3.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        .Heading3 = .Heading3.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                        .Heading4 = .Heading4.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        .Heading4 = .Heading4.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                        .Heading5 = .Heading5.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        .Heading5 = .Heading5.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                        .Legend1 = .Legend1.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        .Legend1 = .Legend1.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                        .Legend2 = .Legend2.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        .Legend2 = .Legend2.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                        .Legend3 = .Legend3.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        .Legend3 = .Legend3.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                        .Legend4 = .Legend4.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        .Legend4 = .Legend4.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                        .Legend5 = .Legend5.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                        .Legend5 = .Legend5.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                    End With
                Catch ex As Exception
                    ' never mind
                End Try
            End If

            ' ä and ô are in this map too. They are already gone when the first pass has run, so
            ' these entries only take effect when RemoveOnlyCharacters_Makcene is set without
            ' RemoveOnlyCharacters_Dlzne.
            If Scale.RemoveOnlyCharacters_Makcene Then
                Try
                    With SendData
                        .Heading1 = .Heading1.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        .Heading1 = .Heading1.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                        .Heading2 = .Heading2.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        .Heading2 = .Heading2.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                        .Heading3 = .Heading3.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        .Heading3 = .Heading3.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                        .Heading4 = .Heading4.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        .Heading4 = .Heading4.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                        .Heading5 = .Heading5.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        .Heading5 = .Heading5.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                        .Legend1 = .Legend1.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        .Legend1 = .Legend1.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                        .Legend2 = .Legend2.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        .Legend2 = .Legend2.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                        .Legend3 = .Legend3.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        .Legend3 = .Legend3.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                        .Legend4 = .Legend4.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        .Legend4 = .Legend4.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                        .Legend5 = .Legend5.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                        .Legend5 = .Legend5.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
                    End With
                Catch ex As Exception
                    ' never mind
                End Try
            End If

            ' Unlike the two fixed maps, these calls have no Try of their own, so an exception
            ' from ConvertToScaleChars reaches the outer Catch, is logged and makes the function
            ' return -1.
            If Scale.RemoveNationalCharacters Then
                SendData.Heading1 = ConvertToScaleChars(SendData.Heading1)
                SendData.Heading2 = ConvertToScaleChars(SendData.Heading2)
                SendData.Heading3 = ConvertToScaleChars(SendData.Heading3)
                SendData.Heading4 = ConvertToScaleChars(SendData.Heading4)
                SendData.Heading5 = ConvertToScaleChars(SendData.Heading5)

                SendData.Legend1 = ConvertToScaleChars(SendData.Legend1)
                SendData.Legend2 = ConvertToScaleChars(SendData.Legend2)
                SendData.Legend3 = ConvertToScaleChars(SendData.Legend3)
                SendData.Legend4 = ConvertToScaleChars(SendData.Legend4)
                SendData.Legend5 = ConvertToScaleChars(SendData.Legend5)
            End If


            ' Only a EuroScale is sent anything. For a Pelravio scale RetVal keeps its initial 0
            ' and the row reports success. The Reset after Send_FreeText leaves the EuroScale
            ' object reset for the next transfer.
            With Scale
                Select Case .Type
                    Case cScale.ScaleType.EuroScale
                        RetVal = EuroScale.Send_FreeText(SendData)
                        EuroScale.Reset()
                    Case cScale.ScaleType.Pelravio

                End Select
            End With

            ' Send errors go to ErrorDescription(RetVal) directly, without the 100 offset used for
            ' configuration errors.
            If RetVal Then
                ListItm.SubItems(2).Text = MUI.UiText(1543) & ": " & ErrorDescription(RetVal)
            Else
                ListItm.SubItems(2).Text = MUI.UiText(1543) & " " & MUI.UiText(1324)
            End If

            ' Callers read mOk for the outcome; it is True only when the device returned 0.
            mOk = (RetVal = 0)

            SendingNow = False

        Catch ex As Exception
            ' On any exception the guard flag and the cursor are restored and the error is logged
            ' under ProcName. The return value is set to -1, which the Finally keeps.
            SendingNow = False
            frmMain.Cursor = Cursors.Default
            mOk = False
            iLog.SaveErrLog("cApplication.vb", ProcName, My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            SendScalesFreeTextsToScale = -1
            Exit Function
        Finally
            ' Finally runs on every path inside the Try, including the early Exit Function calls,
            ' so the result is 0 unless the Catch set -1; device error codes never reach the
            ' caller through the return value.
            If SendScalesFreeTextsToScale <> -1 Then SendScalesFreeTextsToScale = 0
        End Try

    End Function

    ''' <summary>
    ''' This sends barcode formats to either kind of scale. Mode is 1 whether the common or the
    ''' scale's own data is used. A EuroScale gets all ten network and local formats, while a Pelravio
    ''' scale gets only the network sale, super and mix formats.
    ''' </summary>
    Public Function SendScalesBarcodesToScale(ByVal CommonData As Boolean, ByVal Scale As cScale) As Long

        ' Uses the same guard, row, connect, load, send and report sequence as
        ' SendScalesFreeTextsToScale. It also drives a serial Pelravio scale, and its return value
        ' has the same 0 or -1 meaning.
        Const ProcName As String = "SendScalesBarcodesToScale"

        If SendingNow Then
            Exit Function
        End If

        Try

            SendingNow = True

            Dim ListItm As ListViewItem
            Dim SendBcodes As Garrenia_BarCode
            Dim RetVal As Integer
            Dim pelravio_barcodes As cBarcodes

            ' For a Pelravio the serial port name takes column 1 in place of the IP address, so
            ' the status stays in column 2 for both types.
            ListItm = frmMain.lvProgress.Items.Insert(0, Scale.Name)
            With Scale
                Select Case .Type
                    Case cScale.ScaleType.EuroScale
                        ListItm.SubItems.Add(.IpAdress)
                    Case cScale.ScaleType.Pelravio
                        ListItm.SubItems.Add(.RS232PortName)

                        ' mPelravio is a single shared object, so each call overwrites its serial
                        ' settings with this scale's settings before RequestScale uses them.
                        mPelravio.PortName = .RS232PortName
                        mPelravio.BaudRate = .RS232BaudRate
                        mPelravio.Parity = .RS232Parity
                        mPelravio.DataBits = .RS232DataBits
                        mPelravio.StopBits = .RS232StopBits
                        ' The scale number is sent as text padded to at least two digits: 7
                        ' becomes "07", while 123 stays "123" because PadLeft never shortens.
                        mPelravio.ScaleNumber = .Number.ToString.PadLeft(2, "0"c)


                End Select
                ListItm.SubItems.Add(MUI.UiText(1323) & " " & MUI.UiText(1274) & " .... ")
            End With
            frmMain.Cursor = Cursors.WaitCursor

            With Scale
                Select Case .Type
                    Case cScale.ScaleType.EuroScale
                        EuroScale.Reset()
                        RetVal = EuroScale.Configure(0, 0, .IpAdress & ":" & .Port.ToString)
                        ' As in the free-text send, configuration failures are shown with the 100
                        ' offset and leave through Exit Function, so Finally returns 0 and mOk is
                        ' False.
                        If RetVal Then
                            ListItm.SubItems(2).Text = MUI.UiText(1274) & ": " & ErrorDescription(100 + RetVal)
                            frmMain.Cursor = Cursors.Default
                            EuroScale.Reset()

                            mOk = False
                            SendingNow = False
                            Exit Function
                        End If

                    Case cScale.ScaleType.Pelravio
                        ' This opens the serial connection to the Pelravio scale. CloseScale after
                        ' the write releases it again.
                        RetVal = mPelravio.RequestScale
                End Select
            End With

            frmMain.Cursor = Cursors.Default

            ' Both transfer objects are built on every call, although only the one matching
            ' Scale.Type is written.
            SendBcodes = New Garrenia_BarCode
            pelravio_barcodes = New cBarcodes

            ' With CommonData the formats come from mCommonScale, otherwise from the scale's own
            ' Barcodes, each reloaded from DataStore first. The Pack1, Pack2 and local formats go
            ' only into SendBcodes.
            If CommonData Then
                DataStore.GetBarcodes(mCommonScale.Barcodes)
                With mCommonScale
                    With SendBcodes
                        ' Mode is 1 in both branches here, whereas the free-text send uses Mode 0
                        ' for common data.
                        .Mode = 1
                        .Number = mCommonScale.Number
                        .Net_Sale = mCommonScale.Barcodes.NetworkSale
                        .Net_Super = mCommonScale.Barcodes.NetworkSuper
                        .Net_Pack1 = mCommonScale.Barcodes.NetworkPack1
                        .Net_Pack2 = mCommonScale.Barcodes.NetworkPack2
                        .Net_Mix = mCommonScale.Barcodes.NetworkMix

                        .Local_Sale = mCommonScale.Barcodes.LocalSale
                        .Local_Super = mCommonScale.Barcodes.LocalSuper
                        .Local_Pack1 = mCommonScale.Barcodes.LocalPack1
                        .Local_Pack2 = mCommonScale.Barcodes.LocalPack2
                        .Local_Mix = mCommonScale.Barcodes.LocalMix
                    End With

                    ' Pelravio1 to Pelravio3 take the network sale, super and mix formats, in that
                    ' order.
                    pelravio_barcodes.Pelravio1 = mCommonScale.Barcodes.NetworkSale
                    pelravio_barcodes.Pelravio2 = mCommonScale.Barcodes.NetworkSuper
                    pelravio_barcodes.Pelravio3 = mCommonScale.Barcodes.NetworkMix
                End With
            Else
                DataStore.GetBarcodes(Scale.Barcodes)
                With Scale
                    With SendBcodes
                        .Mode = 1
                        .Number = Scale.Number
                        .Net_Sale = Scale.Barcodes.NetworkSale
                        .Net_Super = Scale.Barcodes.NetworkSuper
                        .Net_Pack1 = Scale.Barcodes.NetworkPack1
                        .Net_Pack2 = Scale.Barcodes.NetworkPack2
                        .Net_Mix = Scale.Barcodes.NetworkMix

                        .Local_Sale = Scale.Barcodes.LocalSale
                        .Local_Super = Scale.Barcodes.LocalSuper
                        .Local_Pack1 = Scale.Barcodes.LocalPack1
                        .Local_Pack2 = Scale.Barcodes.LocalPack2
                        .Local_Mix = Scale.Barcodes.LocalMix
                    End With
                    pelravio_barcodes.Pelravio1 = .Barcodes.NetworkSale
                    pelravio_barcodes.Pelravio2 = .Barcodes.NetworkSuper
                    pelravio_barcodes.Pelravio3 = .Barcodes.NetworkMix
                End With
            End If

            ' Each device is finished right after its write: a EuroScale with Reset, a Pelravio
            ' with CloseScale.
            With Scale
                Select Case .Type
                    Case cScale.ScaleType.EuroScale
                        RetVal = EuroScale.Send_BarCode(SendBcodes)
                        EuroScale.Reset()
                    Case cScale.ScaleType.Pelravio
                        RetVal = mPelravio.WriteBarcodes(pelravio_barcodes)
                        mPelravio.CloseScale()
                End Select
            End With

            ' A failed barcode send adds UiText(1449) after the error description; the free-text
            ' and label sends do not.
            If RetVal Then
                ListItm.SubItems(2).Text = MUI.UiText(1274) & ": " & ErrorDescription(RetVal) & "   " & MUI.UiText(1449)
            Else
                ListItm.SubItems(2).Text = MUI.UiText(1274) & " " & MUI.UiText(1324)
            End If

            mOk = (RetVal = 0)

            SendingNow = False

        Catch ex As Exception
            SendingNow = False
            frmMain.Cursor = Cursors.Default
            mOk = False
            iLog.SaveErrLog("cApplication.vb", ProcName, My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            SendScalesBarcodesToScale = -1
            Exit Function
        Finally
            ' As in the free-text send, the returned value is 0 unless an exception occurred, and
            ' mOk carries the device result.
            If SendScalesBarcodesToScale <> -1 Then SendScalesBarcodesToScale = 0
        End Try

    End Function

    ''' <summary>
    ''' This writes a label layout. Only a Pelravio scale receives the label, together with LabelType;
    ''' a EuroScale is only reset. A progress bar is shown over the row's status column while the
    ''' write runs.
    ''' </summary>
    Public Function SendScalesLabelToScale(ByVal Label As cLabel, ByVal Scale As cScale, ByVal LabelType As String) As Long
        ' Unlike the two sends above, there is no CommonData choice: the label and its LabelType
        ' arrive as arguments and go unchanged to mPelravio.WriteLabel.
        Const cProcName As String = "SendScalesLabelToScale"

        If SendingNow Then
            Exit Function
        End If

        Try

            SendingNow = True

            Dim ListItm As ListViewItem
            Dim ReBound As Rectangle

            Dim RetVal As Integer

            ListItm = frmMain.lvProgress.Items.Insert(0, Scale.Name)
            With Scale
                Select Case .Type
                    Case cScale.ScaleType.EuroScale
                        ListItm.SubItems.Add(.IpAdress)
                    Case cScale.ScaleType.Pelravio
                        ListItm.SubItems.Add(.RS232PortName)

                        ' mPelravio receives this scale's serial settings before RequestScale, in
                        ' the same way as in the barcode send.
                        mPelravio.PortName = .RS232PortName
                        mPelravio.BaudRate = .RS232BaudRate
                        mPelravio.Parity = .RS232Parity
                        mPelravio.DataBits = .RS232DataBits
                        mPelravio.StopBits = .RS232StopBits
                        mPelravio.ScaleNumber = .Number.ToString.PadLeft(2, "0"c)

                End Select
                ListItm.SubItems.Add(MUI.UiText(1323) & " " & MUI.UiText(1343) & " .... ")
            End With
            frmMain.Cursor = Cursors.WaitCursor

            With Scale
                Select Case .Type
                    Case cScale.ScaleType.EuroScale
                        ' A EuroScale gets no Configure call and no write in this function, so its
                        ' RetVal stays 0 and its row reports success.
                        EuroScale.Reset()

                    Case cScale.ScaleType.Pelravio
                        RetVal = mPelravio.RequestScale
                End Select
            End With

            frmMain.Cursor = Cursors.Default

            ' The bar sits over the status cell. X is the row's left edge plus the widths of
            ' columns 0 and 1, the width is column 2's width and the height is the row's height.
            ' With column 0 at 120 and column 1 at 100 pixels, the bar starts 220 pixels right of
            ' the row's left edge. It is held in the class member SendLabelProgressBar rather than
            ' in a local.
            SendLabelProgressBar = New ProgressBar()
            ReBound = ListItm.Bounds
            ReBound.Width = frmMain.lvProgress.Columns(2).Width
            ReBound.X = ReBound.X + frmMain.lvProgress.Columns(1).Width +
                frmMain.lvProgress.Columns(0).Width
            ' With lvProgress as Parent, the bounds are in the list view's client coordinates, the
            ' same space that ListItm.Bounds uses.
            SendLabelProgressBar.Parent = frmMain.lvProgress
            SendLabelProgressBar.SetBounds(ReBound.X, ReBound.Y, ReBound.Width, ReBound.Height)
            SendLabelProgressBar.Style = ProgressBarStyle.Continuous
            SendLabelProgressBar.Visible = True
            ' The same Maximum of 70 is given to the label form's pbSendingStatus below, so both
            ' bars share one 0 to 70 range.
            SendLabelProgressBar.Maximum = 70

            Try
                ' The label form's bar is optional. FormularPrintFormBodyItems may be Nothing, and
                ' any exception while reaching it is ignored so that the write still runs. This
                ' reads mLabel, not the Label argument.
                If Not IsNothing(mLabel.LabelPacking.FormularPrintFormBodyItems) Then
                    mLabel.LabelPacking.FormularPrintFormBodyItems.pbSendingStatus.Maximum = 70
                    mLabel.LabelPacking.FormularPrintFormBodyItems.pbSendingStatus.Visible = True
                End If
            Catch ex As Exception
                ' never mind (probably opened ad-hoc without UI)
            End Try

            With Scale
                Select Case .Type
                    Case cScale.ScaleType.EuroScale

                    Case cScale.ScaleType.Pelravio
                        RetVal = mPelravio.WriteLabel(Label, LabelType)
                        mPelravio.CloseScale()
                End Select
            End With

            ' Both outcomes use UiText(1279) as the prefix, not the UiText(1343) shown in the
            ' initial status text.
            If RetVal Then
                ListItm.SubItems(2).Text = MUI.UiText(1279) & ": " & ErrorDescription(RetVal)
            Else
                ListItm.SubItems(2).Text = MUI.UiText(1279) & " " & MUI.UiText(1324)
            End If

            ' After a normal write the row bar is hidden, disposed and released. The form bar is
            ' only hidden and keeps its Maximum for the next send.
            SendLabelProgressBar.Visible = False
            SendLabelProgressBar.Dispose()
            SendLabelProgressBar = Nothing
            Try
                If Not IsNothing(mLabel.LabelPacking.FormularPrintFormBodyItems) Then mLabel.LabelPacking.FormularPrintFormBodyItems.pbSendingStatus.Visible = False
            Catch ex As Exception
                ' never mind (probably opened ad-hoc without UI)
            End Try

            mOk = (RetVal = 0)

            SendingNow = False

        Catch ex As Exception
            ' The exception path clears the guard and cursor and logs the error under cProcName
            ' before returning -1.
            SendingNow = False
            frmMain.Cursor = Cursors.Default
            mOk = False
            iLog.SaveErrLog("cApplication.vb", cProcName, My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            SendScalesLabelToScale = -1
            Exit Function
        Finally
            ' As in the other two sends, the result is 0 unless the Catch set -1, so the success
            ' of the write itself is read from mOk.
            If SendScalesLabelToScale <> -1 Then SendScalesLabelToScale = 0
        End Try


    End Function
End Class
