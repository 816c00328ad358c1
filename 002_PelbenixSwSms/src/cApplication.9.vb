' Sends five headings and five legends, each with a font number, to one scale, and records the
' result in a row of the progress list on frmMain. The scale is reached either over the network
' through EuroScale or over a serial port through mPelravio, depending on Scale.Type. The texts
' are refreshed through DataStore, taken from the shared mCommonScale or from the scale itself,
' and optionally stripped of accented letters before a EuroScale send. SendingNow blocks
' overlapping calls and must be cleared on every exit. mOk carries the outcome for callers.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports ElbeNix
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class cApplication



    ''' <summary>
    ''' Returns -1 only when an exception is caught. Every other path leaves the return value at 0,
    ''' so callers must read mOk to tell a send the scale rejected from one it accepted.
    ''' </summary>
    Public Function SendScalesHeadingsLegendsToScale(ByVal CommonData As Boolean, ByVal Scale As cScale) As Long

        ' This check comes before the Try, so the Finally does not run. A call made while another
        ' send is running adds no progress row and leaves mOk unchanged.
        If SendingNow Then Exit Function

        Try

            ' Set before any work starts. The configure-failure exit, the normal end and the Catch
            ' each clear it again, and a path that skipped this would block every later send.
            SendingNow = True
            Dim Item As System.Windows.Forms.ListViewItem
            Dim ans As Integer
            Dim e1 As Garrenia_HeadingLegend
            ' Insert at index 0 puts the newest attempt at the top of the list. SubItem 1 then
            ' holds the address or port, and SubItem 2 the status text that later steps overwrite.
            Item = frmMain.lvProgress.Items.Insert(0, Scale.Name)

            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    Item.SubItems.Add(Scale.IpAdress)
                Case cScale.ScaleType.Pelravio
                    Item.SubItems.Add(Scale.RS232PortName)
                    ' The serial settings are copied onto the shared mPelravio object on every
                    ' call, so it always talks to the scale passed in, not the one used last.
                    mPelravio.PortName = Scale.RS232PortName
                    mPelravio.BaudRate = Scale.RS232BaudRate
                    mPelravio.Parity = Scale.RS232Parity
                    mPelravio.DataBits = Scale.RS232DataBits
                    mPelravio.StopBits = Scale.RS232StopBits
                    ' Pads the scale number to at least two digits: 7 becomes "07" and 12 stays
                    ' "12". PadLeft never shortens, so 123 stays "123".
                    mPelravio.ScaleNumber = Scale.Number.ToString.PadLeft(2, "0"c)
            End Select
            Item.SubItems.Add(MUI.UiText(1323) & " " & MUI.UiText(1278) & " ....")
            frmMain.Cursor = Cursors.WaitCursor

            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    EuroScale.Reset()
                    ' The host and port are joined with a colon into one address string. The Reset
                    ' before it, and the Reset after the send, make each call start and end with a
                    ' reset EuroScale.
                    ans = EuroScale.Configure(0, 0, Scale.IpAdress & ":" & Scale.Port.ToString)
                    If ans <> 0 Then
                        ' Configure codes are shifted by 100 before lookup, while send codes below
                        ' are looked up unchanged. A Configure result of 5 shows entry 105 and not
                        ' entry 5.
                        Item.SubItems(2).Text = (MUI.UiText(1278) & ": " & ErrorDescription(100 + ans))
                        frmMain.Cursor = Cursors.Default
                        EuroScale.Reset()
                        mOk = False
                        SendingNow = False
                        Exit Function
                    End If
                Case cScale.ScaleType.Pelravio
                    ' This value is overwritten by the write results further down, so the status
                    ' row reflects the writes only.
                    ans = CInt(mPelravio.RequestScale())
            End Select

            frmMain.Cursor = Cursors.Default

            ' e1 is filled and cleaned only for the EuroScale send. Its Mode is always set to 1,
            ' and Number comes from whichever scale object supplies the texts.
            e1 = New Garrenia_HeadingLegend

            ' CommonData picks the source: the shared mCommonScale or the scale being sent to.
            ' DataStore refreshes that object first, so the stored texts are sent rather than any
            ' earlier copy in memory.
            If CommonData Then
                DataStore.GetHeadingsLegends(mCommonScale.HeadingsLegends)

                With e1
                    .Mode = 1
                    .Number = CInt(mCommonScale.Number)
                    ' The HeadingsLegends indexer supplies the heading texts, read at indexes 1 to
                    ' 5. Legends and the two font collections are read at the same indexes.
                    .Heading1 = mCommonScale.HeadingsLegends(1)
                    .Heading2 = mCommonScale.HeadingsLegends(2)
                    .Heading3 = mCommonScale.HeadingsLegends(3)
                    .Heading4 = mCommonScale.HeadingsLegends(4)
                    .Heading5 = mCommonScale.HeadingsLegends(5)
                    ' Font values go through CInt. A value that cannot be converted throws, and
                    ' the outer Catch logs it and returns -1 before anything is sent.
                    .FHeading1 = CInt(mCommonScale.HeadingsLegends.HeadingFonts(1))
                    .FHeading2 = CInt(mCommonScale.HeadingsLegends.HeadingFonts(2))
                    .FHeading3 = CInt(mCommonScale.HeadingsLegends.HeadingFonts(3))
                    .FHeading4 = CInt(mCommonScale.HeadingsLegends.HeadingFonts(4))
                    .FHeading5 = CInt(mCommonScale.HeadingsLegends.HeadingFonts(5))
                    .Legend1 = mCommonScale.HeadingsLegends.Legends(1)
                    .Legend2 = mCommonScale.HeadingsLegends.Legends(2)
                    .Legend3 = mCommonScale.HeadingsLegends.Legends(3)
                    .Legend4 = mCommonScale.HeadingsLegends.Legends(4)
                    .Legend5 = mCommonScale.HeadingsLegends.Legends(5)
                    .FLegend1 = CInt(mCommonScale.HeadingsLegends.LegendFonts(1))
                    .FLegend2 = CInt(mCommonScale.HeadingsLegends.LegendFonts(2))
                    .FLegend3 = CInt(mCommonScale.HeadingsLegends.LegendFonts(3))
                    .FLegend4 = CInt(mCommonScale.HeadingsLegends.LegendFonts(4))
                    .FLegend5 = CInt(mCommonScale.HeadingsLegends.LegendFonts(5))
                End With
            Else
                ' Same mapping as the common branch, but reading from the scale passed in. That
                ' same object is later handed to the Pelravio writes.
                DataStore.GetHeadingsLegends(Scale.HeadingsLegends)

                With e1
                    .Mode = 1
                    .Number = CInt(Scale.Number)
                    .Heading1 = Scale.HeadingsLegends(1)
                    .Heading2 = Scale.HeadingsLegends(2)
                    .Heading3 = Scale.HeadingsLegends(3)
                    .Heading4 = Scale.HeadingsLegends(4)
                    .Heading5 = Scale.HeadingsLegends(5)
                    .FHeading1 = CInt(Scale.HeadingsLegends.HeadingFonts(1))
                    .FHeading2 = CInt(Scale.HeadingsLegends.HeadingFonts(2))
                    .FHeading3 = CInt(Scale.HeadingsLegends.HeadingFonts(3))
                    .FHeading4 = CInt(Scale.HeadingsLegends.HeadingFonts(4))
                    .FHeading5 = CInt(Scale.HeadingsLegends.HeadingFonts(5))
                    .Legend1 = Scale.HeadingsLegends.Legends(1)
                    .Legend2 = Scale.HeadingsLegends.Legends(2)
                    .Legend3 = Scale.HeadingsLegends.Legends(3)
                    .Legend4 = Scale.HeadingsLegends.Legends(4)
                    .Legend5 = Scale.HeadingsLegends.Legends(5)
                    .FLegend1 = CInt(Scale.HeadingsLegends.LegendFonts(1))
                    .FLegend2 = CInt(Scale.HeadingsLegends.LegendFonts(2))
                    .FLegend3 = CInt(Scale.HeadingsLegends.LegendFonts(3))
                    .FLegend4 = CInt(Scale.HeadingsLegends.LegendFonts(4))
                    .FLegend5 = CInt(Scale.HeadingsLegends.LegendFonts(5))
                End With
            End If

            If Scale.RemoveOnlyCharacters_Dlzne Then
                ' An exception here is swallowed. Fields already replaced keep their changes,
                ' later ones keep their accents, and the send still goes ahead. A heading that is
                ' Nothing would stop the block at that field.
                Try
                    ' Replaces lowercase vowels with an acute accent, plus ĺ, ä and ô, with plain
                    ' letters. "Sýr" becomes "Syr". The next line does the same for the capital
                    ' forms.
                    e1.Heading1 = e1.Heading1.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                    e1.Heading1 = e1.Heading1.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Heading2 = e1.Heading2.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                    e1.Heading2 = e1.Heading2.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Heading3 = e1.Heading3.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                    e1.Heading3 = e1.Heading3.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Heading4 = e1.Heading4.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                    e1.Heading4 = e1.Heading4.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Heading5 = e1.Heading5.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                    e1.Heading5 = e1.Heading5.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Legend1 = e1.Legend1.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                    e1.Legend1 = e1.Legend1.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Legend2 = e1.Legend2.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                    e1.Legend2 = e1.Legend2.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Legend3 = e1.Legend3.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                    e1.Legend3 = e1.Legend3.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Legend4 = e1.Legend4.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                    e1.Legend4 = e1.Legend4.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Legend5 = e1.Legend5.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                    e1.Legend5 = e1.Legend5.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                Catch ex As Exception

                End Try
            End If

            ' Independent of the block above, so both can run. ä and ô appear in both lists, and a
            ' second pass simply finds nothing left to replace.
            If Scale.RemoveOnlyCharacters_Makcene Then
                Try
                    ' Replaces caron letters, plus ä and ô, with plain letters. "Šťava" becomes
                    ' "Stava". The odd-numbered line that follows handles the capital forms.
                    e1.Heading1 = e1.Heading1.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                    e1.Heading1 = e1.Heading1.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Heading2 = e1.Heading2.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                    e1.Heading2 = e1.Heading2.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Heading3 = e1.Heading3.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                    e1.Heading3 = e1.Heading3.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Heading4 = e1.Heading4.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                    e1.Heading4 = e1.Heading4.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Heading5 = e1.Heading5.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                    e1.Heading5 = e1.Heading5.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Legend1 = e1.Legend1.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                    e1.Legend1 = e1.Legend1.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Legend2 = e1.Legend2.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                    e1.Legend2 = e1.Legend2.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Legend3 = e1.Legend3.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                    e1.Legend3 = e1.Legend3.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Legend4 = e1.Legend4.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                    e1.Legend4 = e1.Legend4.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")
                    e1.Legend5 = e1.Legend5.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                    e1.Legend5 = e1.Legend5.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                Catch ex As Exception

                End Try
            End If

            ' ConvertToScaleChars runs after both removal blocks, whichever of them are set.
            If Scale.RemoveNationalCharacters Then
                ' Each of the ten text fields is passed separately. Mode, Number and the font
                ' numbers are left as they are.
                e1.Heading1 = ConvertToScaleChars(e1.Heading1)
                e1.Heading2 = ConvertToScaleChars(e1.Heading2)
                e1.Heading3 = ConvertToScaleChars(e1.Heading3)
                e1.Heading4 = ConvertToScaleChars(e1.Heading4)
                e1.Heading5 = ConvertToScaleChars(e1.Heading5)
                e1.Legend1 = ConvertToScaleChars(e1.Legend1)
                e1.Legend2 = ConvertToScaleChars(e1.Legend2)
                e1.Legend3 = ConvertToScaleChars(e1.Legend3)
                e1.Legend4 = ConvertToScaleChars(e1.Legend4)
                e1.Legend5 = ConvertToScaleChars(e1.Legend5)
            End If

            ' Only the EuroScale send uses e1. The Pelravio scale receives the HeadingsLegends
            ' chosen by CommonData, so the character replacements do not affect it.
            Select Case Scale.Type
                Case cScale.ScaleType.EuroScale
                    ' The send result replaces the Configure result in ans, so the status row and
                    ' mOk reflect the send alone.
                    ans = EuroScale.Send_HeadingLegend(e1)
                    ' Reset runs whatever the send returned, before the status is written.
                    EuroScale.Reset()
                Case cScale.ScaleType.Pelravio
                    ans = CInt(mPelravio.WriteHeading(If(CommonData, mCommonScale.HeadingsLegends, Scale.HeadingsLegends)))
                    ' The label heading is written even when the heading write failed, and the
                    ' first error found decides the status shown.
                    Dim ansLabel As Integer = CInt(mPelravio.WriteLabelHeading(If(CommonData, mCommonScale.HeadingsLegends, Scale.HeadingsLegends)))
                    If ans = 0 Then ans = ansLabel
                    ' The port is closed after both writes and before the status is shown. The
                    ' Catch closes it too, so an exception does not leave it open.
                    mPelravio.CloseScale()
            End Select

            ' Unlike the Configure failure, these codes go to ErrorDescription without the 100
            ' offset.
            If ans <> 0 Then
                ' Replaces the "...." progress text in the status column with the error
                ' description.
                Item.SubItems(2).Text = (MUI.UiText(1278) & ": " & ErrorDescription(ans))
            Else
                ' Success text, shown only when both the send and, for Pelravio, the label write
                ' returned 0.
                Item.SubItems(2).Text = (MUI.UiText(1278) & " " & MUI.UiText(1324))
            End If

            ' mOk records that no exception occurred and that ans reported no error.
            mOk = (ans = 0)

            ' Cleared before the Finally so the next queued call can proceed.
            SendingNow = False

        Catch ex As Exception
            ' The wait cursor may still be showing if the exception came during connection, so the
            ' cursor is restored here as well.
            SendingNow = False
            frmMain.Cursor = Cursors.Default
            mOk = False
            ' Logs the method name, machine name and current user with the exception source and
            ' message. The two "0" arguments are passed as fixed values.
            PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendScalesHeadingsLegendsToScale", My.Computer.Name, CStr(PublicVariables.AppUser.Name), "0", "0", ex.Source, ex.Message, Nothing)
            ex = Nothing
            ' Only the serial scale is closed here. EuroScale is left as the exception found it
            ' until the next call's Reset.
            If Scale.Type = cScale.ScaleType.Pelravio Then mPelravio.CloseScale()
            ' Sets the return value to -1. Because mOk was cleared above, the Finally does not
            ' replace it.
            Return -1
        Finally
            ' Sets the function result to 0 only when mOk is true. On the exception path mOk is
            ' false, so the -1 survives, and on a reported failure the result stays at its default
            ' of 0.
            If mOk Then SendScalesHeadingsLegendsToScale = 0
        End Try


    End Function

End Class
