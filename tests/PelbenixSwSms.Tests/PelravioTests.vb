Imports Xunit
Imports Pelbenix.Sw.Sms

''' <summary>
''' Pelravio labellers over a serial line: the program's jobs, through cPelravio, against the
''' stand-in device (SerialScaleDevice), which keeps what each command sent.
''' </summary>
<Collection("Program")>
Public Class PelravioTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this flag is set again before
    ''' every test in it.
    ''' </summary>
    Public Sub New()
        EpCom.EoPelravio = True
    End Sub

    <Fact>
    Public Sub HandshakeVersionAndLogoAreAnsweredByTheScale()
        Using Device As New SerialScaleDevice()
            ' The second argument makes this scale number 7, which is why ScaleNumber below is
            ' "07" and the logged request carries "4407".
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio, 7)
            With EpCom.Pelravio
                .PortName = Scale.RS232PortName
                .ScaleNumber = "07"
                ' Each scale call answers 0 when the scale replied as expected. The silent-device
                ' test shows -1 when no answer comes.
                Assert.Equal(0L, .RequestScale())
                Assert.Equal(0L, .GetVersion())
                ' GetVersion fills ScaleVersion from the scale's answer, so this checks the answer
                ' was parsed and not only that the call returned 0.
                Assert.Equal("PELRAVIO01", .ScaleVersion)
                Assert.Equal(0L, .WriteLogo())
                Assert.Equal(0L, .CloseScale())
                ' With the port closed the logo opens the scale's own port again.
                Assert.Equal(0L, .WriteLogo())
                .CloseScale()
            End With
            ' Device.Log holds every frame sent, with control bytes written out by name, so a
            ' whole command can be matched as text.
            Assert.Contains("<STX>4407<NUL><ETX>", Device.Log)
            Assert.Contains("<STX>7F198010011<NUL>FFFFFFFFFFFFFFFFFFF<NUL><ETX>", Device.Log)
        End Using
    End Sub

    <Fact>
    Public Sub SendPLUsWritesEachArticleRecord()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            SerialScaleDevice.AddArticle(Scale, 123, "Salami")
            EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, Scale)
            ' Held returns the last record the device keeps under a command and key, here command
            ' P41 for the article with code 123, zero-padded to six digits.
            Dim Record As String = Device.Held("P41 000123")
            Assert.StartsWith("0001230123", Record)
            ' The name goes out in upper case and padded to 25 characters, so "Salami" is checked
            ' as "SALAMI" followed by 19 spaces.
            Assert.Equal("SALAMI".PadRight(25), Record.Substring(19, 25))
            Assert.Equal("0001234", Record.Substring(44, 7))
            Assert.Equal("W", Record.Substring(63, 1))
            ' After the records, command 43 with the two-digit scale number is logged.
            Assert.Contains("<STX>43" & Scale.Number.ToString("00") & "<NUL><ETX>", Device.Log)
        End Using
    End Sub

    <Fact>
    Public Sub SendVATsWritesTheFiveRates()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            ' The send reads the rates from the store, not from the scale object, so the changed
            ' rates are written back to the store before sending.
            DataStore.GetVATs(Scale.VATs)
            Scale.VATs(1) = 2000
            Scale.VATs(2) = 1000
            DataStore.UpdateVATs(Scale.VATs)
            EpCom.SendScalesVATsToScale(False, Scale)
            ' Each rate is written as four digits: 2000 and 1000 give "20001000", and five rates
            ' give the 20 characters checked next.
            Assert.StartsWith("20001000", Device.Held("P56"))
            Assert.Equal(20, Device.Held("P56").Length)
        End Using
    End Sub

    <Fact>
    Public Sub SendTaresWritesTheTenTares()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            ' As with the rates, the tares are changed in the store so that the send picks them
            ' up.
            DataStore.GetTares(Scale.Tares)
            Scale.Tares(1) = 15
            Scale.Tares(10) = 250
            DataStore.UpdateTares(Scale.Tares)
            EpCom.SendScalesTaresToScale(False, Scale)
            Dim Tares As String = Device.Held("P54")
            ' Tares are four zero-padded digits each, so tare 1 (15) is "0015" at offset 0 and
            ' tare 10 (250) is "0250" at offset (10 - 1) * 4 = 36.
            Assert.Equal("0015", Tares.Substring(0, 4))
            Assert.Equal("0250", Tares.Substring(36, 4))
        End Using
    End Sub

    <Fact>
    Public Sub SendBarcodesWritesTheThreeFormats()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            DataStore.GetBarcodes(Scale.Barcodes)
            Scale.Barcodes.NetworkSuper = "29CCCCCPPPPP"
            DataStore.UpdateBarcodes(Scale.Barcodes)
            EpCom.SendScalesBarcodesToScale(False, Scale)
            ' NetworkSuper is read from the second 12-character slot, offset 12 to 23, of the
            ' barcode record.
            Assert.Equal("29CCCCCPPPPP", Device.Held("P42").Substring(12, 12))
        End Using
    End Sub

    <Fact>
    Public Sub SendHeadingsWritesHeadingsAndLabelHeadings()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            DataStore.GetHeadingsLegends(Scale.HeadingsLegends)
            Scale.HeadingsLegends(1) = "Butcher Novak"
            Scale.HeadingsLegends.Legends(1) = "Thank you"
            DataStore.UpdateHeadingsLegends(Scale.HeadingsLegends)
            EpCom.SendScalesHeadingsLegendsToScale(False, Scale)
            ' Heading 1 starts the headings record, padded to 25 characters.
            Assert.StartsWith("Butcher Novak".PadRight(25), Device.Held("P48"))
            ' Legend 1 is read at 5 * 27 = 135, after five 27-character slots.
            Assert.Equal("Thank you".PadRight(25), Device.Held("P48").Substring(5 * 27, 25))
            ' The label headings record (P49) also starts with heading 1.
            Assert.StartsWith("Butcher Novak".PadRight(25), Device.Held("P49"))
        End Using
    End Sub

    <Fact>
    Public Sub SendLabelsWritesEveryFieldOfEachLabel()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            EpCom.SendAllLabels()
            Dim Labels As New cLabels
            DataStore.GetLabels(Scale.Id, Labels)
            Assert.True(Labels.Count > 0)
            For Each Label As cLabel In Labels
                ' Keys follow the pattern "P4C " + two-digit label number + "V". Label 1 gives
                ' "P4C 01V", and each label must have 46 held entries under it.
                Dim Key As String = "P4C " & Label.Number.ToString("00") & "V"
                Assert.Equal(46, Device.HeldKeys().Where(Function(k) k.StartsWith(Key)).Count())
                ' Entry 00 holds the key's tail, "00" and the label height padded to three digits.
                ' For label 1 with height "60", "P4C 01V00" holds "01V00060".
                Assert.Equal(Key.Substring(4) & "00" & Label.LabelHeight.PadLeft(3, "0"c), Device.Held(Key & "00"))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SetDateAndTimeAndPackingDate()
        Using Device As New SerialScaleDevice()
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            ' The date comes from the first argument and the time from the second, as
            ' DDMMYYHHMMSS. The year 2000 in the second argument does not appear in
            ' "140325090530".
            EpCom.SendScalesDateTime(#3/14/2025#, #1/1/2000 9:05:30 AM#, Scale)
            Assert.Equal("140325090530", Device.Held("P4F"))
            EpCom.SendScalesPackingDate(#3/16/2025#, Scale)
            Assert.Equal("160325", Device.Held("P50"))
        End Using
    End Sub

    <Fact>
    Public Sub ReadPLUsImportsTheArticlesTheScaleHolds()
        Using Device As New SerialScaleDevice()
            ' Both scales share one device, so the Reader below reads back the records the Sender
            ' wrote.
            Dim Sender As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            SerialScaleDevice.AddArticle(Sender, 501, "Ham")
            SerialScaleDevice.AddArticle(Sender, 502, "Bacon")
            EpCom.SendScalesPluToScale(cApplication.PluToSend.All, False, Sender)

            Dim Reader As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            ' DialogAnswers answers the dialogs in the order they open: first the range form, then
            ' the import option form.
            Using answers As New DialogAnswers(Sub(f As Form)
                                                   Dim Form As ReadArticlesForm = CType(f, ReadArticlesForm)
                                                   Form.txtFrom.Text = "1"
                                                   ' The range ends at 501, so Bacon (502) is outside
                                                   ' it.
                                                   Form.txtTo.Text = "501"
                                                   Form.btnFind.PerformClick()
                                                   ' Pressed after this answer returns: OK opens the option dialog.
                                                   Form.BeginInvoke(New Action(AddressOf Form.btnOk.PerformClick))
                                               End Sub,
                                               Sub(f As Form)
                                                   CType(f, ReadArticlesOptionForm).rbCreateNew.Checked = True
                                                   CType(f, ReadArticlesOptionForm).btnOk.PerformClick()
                                               End Sub)
                ' The reading itself. It returns once both dialogs have been answered and the
                ' scale has been queried.
                EpCom.ReadScalesArticles()
            End Using
            DataStore.GetAllScalesPLUs(Reader, cApplication.PluToSend.All)
            Dim Names As New List(Of String)
            For Each Article As cArticle In Reader.Articles
                Names.Add(Trim(Article.Name))
            Next
            ' Only Ham is imported, in the upper case it was sent in.
            Assert.Equal({"HAM"}, Names)
            ' After the article with code 501 it asks from 502 on (502 is out of the range) and from 503.
            Assert.Contains("<STX>52" & Reader.Number.ToString("00") & "000502<NUL><ETX>", Device.Log)
            Assert.Contains("<STX>52" & Reader.Number.ToString("00") & "000503<NUL><ETX>", Device.Log)
        End Using
    End Sub

    <Fact>
    Public Sub DirectKeysAreClearedBeforeAnotherScalesKeysAreListed()
        Using Device As New SerialScaleDevice()
            Dim WithKeys As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            Dim Article As cArticle = SerialScaleDevice.AddArticle(WithKeys, 601, "Liver")
            EpCom.UpdateDirectKeys(3, Article.Id)
            Dim Keys As New ListView
            EpCom.ListArticles_DirectKeys(Keys, WithKeys.Id)
            ' Listing a scale's articles also fills the Pelravio key table, so key 3 holds code
            ' 601.
            Assert.Equal(601L, CLng(EpCom.Pelravio.DirectKeys(3)))
            Dim WithoutKeys As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            EpCom.ListArticles_DirectKeys(Keys, WithoutKeys.Id)
            ' Listing a scale that has no keys leaves 0 in key 3, which shows the table is emptied
            ' and does not keep the previous scale's keys.
            Assert.Equal(0L, CLng(EpCom.Pelravio.DirectKeys(3)))
        End Using
    End Sub

    <Fact>
    Public Sub AnErrorAnswerIsShownWithItsDescription()
        ' With "result=07" the device answers each command with result 07. The status is then a UI
        ' text, ": " and the description for code 7.
        Using Device As New SerialScaleDevice("result=07")
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            EpCom.SendScalesVATsToScale(False, Scale)
            Assert.Equal(EpCom.MUI.UiText(1275) & ": " & EpCom.ErrorDescription(7), StatusOf(Scale))
        End Using
    End Sub

    <Fact>
    Public Sub AnAnswerWithAWrongChecksumIsAChecksumError()
        ' With "badchecksum" the answers carry a checksum that does not match, and the status
        ' shows the description for code 1001.
        Using Device As New SerialScaleDevice("badchecksum")
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            EpCom.SendScalesTaresToScale(False, Scale)
            Assert.Equal(EpCom.MUI.UiText(1196) & ": " & EpCom.ErrorDescription(1001), StatusOf(Scale))
        End Using
    End Sub

    <Fact>
    Public Sub AScaleThatDoesNotAnswerTimesOut()
        ' With "silent" the device never answers.
        Using Device As New SerialScaleDevice("silent")
            Dim Scale As cScale = Device.NewScale(cScale.ScaleType.Pelravio)
            EpCom.Pelravio.PortName = Scale.RS232PortName
            EpCom.Pelravio.ScaleNumber = Scale.Number.ToString("00")
            Dim Started As Date = Now
            ' RequestScale waits out its timeout and returns -1. The measured 5 to 8 seconds
            ' bounds that wait.
            Assert.Equal(-1L, EpCom.Pelravio.RequestScale())
            Assert.InRange((Now - Started).TotalSeconds, 5, 8)
            ' Closing a scale that never answered also returns -1.
            Assert.Equal(-1L, EpCom.Pelravio.CloseScale())
            ' The request still went out, so the failure comes from the missing answer and not
            ' from the send.
            Assert.Contains("<STX>44" & Scale.Number.ToString("00") & "<NUL><ETX>", Device.Log)
        End Using
    End Sub

    ''' <summary>
    ''' The status column of the job's row in the main window's progress list.
    ''' </summary>
    Private Function StatusOf(ByVal Scale As cScale) As String
        ' Each test's job writes its row first in the progress list. The name check makes sure it
        ' is this scale's row before its status column (index 2) is read.
        Dim Row As ListViewItem = Pelbenix.Sw.Sms.My.MyProject.Forms.frmMain.lvProgress.Items(0)
        Assert.Equal(Scale.Name, Row.Text)
        Return Row.SubItems(2).Text
    End Function

End Class
