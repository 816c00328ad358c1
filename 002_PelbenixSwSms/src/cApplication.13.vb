' Sends one scale's articles over that scale's link and reports progress in a new row of
' frmMain.lvProgress, in frmMain's status strip and in a progress bar laid over the row. For
' EuroScale the address is configured, and for Pelravio and DallazaArgeo the serial settings are
' copied onto the shared mPelravio or mDallaza object before RequestScale is called. Then comes an
' optional wipe controlled by KillAllPlus. DallazaArgeo sends its ready-made Scale.Articles
' objects. EuroScale and Pelravio rebuild the shared mArticle from each row of
' PluDataSet.Tables(0), apply text and character rules, send it, and close the link after the last
' row. Success is left in mOk, which callers read after the call.
#Region "Options"
Option Explicit On
#End Region

#Region " Imports "



Imports ADOX
Imports Microsoft.VisualBasic

Imports iLogger

#End Region

#Region "cApplication"

Partial Public Class cApplication

#Region "   Routines"

    ''' <summary>
    ''' Sends one scale's articles and shows progress in the list view. Dallaza scales take their
    ''' articles from Scale.Articles; every other type reads PluDataSet.Tables(0). The outcome is
    ''' reported through mOk. The return value is -1 only when an exception is caught and 0
    ''' otherwise, including the early exits after a failed connection.
    ''' </summary>
    Private Function SendPluDatasetToScale(ByVal PluDataSet As DataSet, ByVal Scale As cScale) As Long

        ' The whole body sits in one Try, so any exception, including a cast error on a row,
        ' aborts the remaining sends, logs the error and returns -1.
        Try

            Debug.Print("Step INTO : SendPluDatasetToScale")

            Dim Row As DataRow
            Dim iResult As Integer
            ' Starts at zero and takes the first non-zero send result in the dataset path, which
            ' then chooses the final status text and mOk.
            Dim SendError As Integer
            Dim lvi As ListViewItem
            Dim Rect As Rectangle

            ' Inserting at index 0 puts the newest scale at the top. SubItems(0) is the item's own
            ' text, so the address added next is SubItems(1) and the status text added below is
            ' SubItems(2).
            lvi = frmMain.lvProgress.Items.Insert(0, Scale.Name)           ' LISTVIEW FOR PROGRESS ELSE LISTBOX

            ' The first Select only fills the address column and, for the serial types, copies the
            ' port settings; EuroScale receives its address later, inside Configure.
            Select Case Scale.Type '            scale type

                Case cScale.ScaleType.EuroScale

                    lvi.SubItems.Add(Scale.IpAdress)

                Case cScale.ScaleType.Pelravio

                    lvi.SubItems.Add(Scale.RS232PortName)

                    ' These settings must be on mPelravio before RequestScale is called in the
                    ' next Select, because that call works on this same object.
                    mPelravio.PortName = Scale.RS232PortName
                    mPelravio.BaudRate = Scale.RS232BaudRate
                    mPelravio.Parity = Scale.RS232Parity
                    mPelravio.DataBits = Scale.RS232DataBits
                    mPelravio.StopBits = Scale.RS232StopBits

                    ' PadLeft makes the scale number at least two digits: 7 becomes "07", while
                    ' 123 stays "123".
                    mPelravio.ScaleNumber = Scale.Number.ToString.PadLeft(2, "0"c)

                Case cScale.ScaleType.DallazaArgeo

                    lvi.SubItems.Add(Scale.RS232PortName)

                    mDallaza.PortName = Scale.RS232PortName
                    mDallaza.BaudRate = Scale.RS232BaudRate
                    mDallaza.Parity = Scale.RS232Parity
                    mDallaza.DataBits = Scale.RS232DataBits
                    mDallaza.StopBits = Scale.RS232StopBits

            End Select

            ' This third column is the status cell that every later SubItems(2) assignment
            ' overwrites.
            lvi.SubItems.Add(String.Concat(MUI.UiText(1325), " ....")) ' SENDING ARTICLES ....

            ' The wait cursor covers the connection step; each early exit and the normal path
            ' later put back Cursors.Default.
            frmMain.Cursor = Cursors.WaitCursor
            iResult = 0

            Select Case Scale.Type '            scale type

                Case cScale.ScaleType.EuroScale

                    Debug.Print("Step INTO : Resetting and Configuring scale")

                    EuroScale.Reset()
                    ' The target is passed as "host:port", built from Scale.IpAdress and
                    ' Scale.Port. A non-zero result means the scale could not be configured.
                    iResult = EuroScale.Configure(0, 0, String.Concat(Scale.IpAdress, ":", Scale.Port.ToString))

                    Debug.Print("Step INTO : Resetting done ")

                    If iResult <> 0 Then '         error configure
                        ' Error codes are offset into ErrorDescription by scale type: EuroScale
                        ' and Pelravio add 100 and DallazaArgeo adds 200. For example, Configure
                        ' returning 3 shows text 103.
                        lvi.SubItems(2).Text = ErrorDescription(100 + iResult)
                        frmMain.Cursor = Cursors.Default
                        ' Reset is called again on failure so EuroScale is left cleared before the
                        ' next scale is handled.
                        EuroScale.Reset()
                        mOk = False
                        ' The function result was never assigned, so this exit returns 0; only mOk
                        ' = False tells the caller the send failed.
                        Exit Function
                    Else '                                               error configure
                        lvi.SubItems(2).Text = MUI.UiText(1542)    ' mazem vsetky plu ...
                    End If

                    Debug.Print("EuroScale.Kill_All_Item")
                    ' The wipe result is not checked; iResult is replaced by the per-article send
                    ' results later.
                    If KillAllPlus Then iResult = EuroScale.Kill_All_Item() ' delete all plus from scale memory

                    ' The timer runs only for EuroScale and is stopped at the end of the normal
                    ' path, after all rows were sent.
                    AutoContinueTimer.Start()

                Case cScale.ScaleType.Pelravio

                    ' RequestScale's result is cast to Integer; 0 means the scale answered and the
                    ' send may go on.
                    iResult = CInt(mPelravio.RequestScale) ' scale response

                    If iResult <> 0 Then '                               error scale response
                        lvi.SubItems(2).Text = ErrorDescription(100 + iResult)
                        frmMain.Cursor = Cursors.Default
                        mOk = False
                        Exit Function
                    End If '                                             error scale response

                Case cScale.ScaleType.DallazaArgeo

                    iResult = CInt(mDallaza.RequestScale) ' scale response

                    If iResult <> 0 Then '                               error scale response
                        lvi.SubItems(2).Text = ErrorDescription(200 + iResult)
                        frmMain.Cursor = Cursors.Default
                        mOk = False
                        Exit Function
                    End If '                                             error scale response

                    ' Dallaza clears PLUs and then ingredients before any article is sent. Only the
                    ' ingredient call's result remains in iResult.
                    If KillAllPlus Then
                        lvi.SubItems(2).Text = MUI.UiText(1542)    ' mazem vsetky plu ...

                        Debug.Print("DallazaScale.Kill_All_Item")
                        ' Both clearing calls receive the scale and the list item, so they can
                        ' work with the row while they run.
                        iResult = CInt(mDallaza.ClearAllPlusInScale(Scale, lvi))

                        iResult = CInt(mDallaza.ClearAllIngredientsInScale(Scale, lvi))

                        lvi.SubItems(2).Text = MUI.UiText(1565)    ' vymazali sa vsetky plu ...
                    End If

            End Select

            ' The row is scrolled into view before its Bounds are read, so the bar is placed where
            ' the row is shown.
            lvi.EnsureVisible()

            ' A new bar is made for every call and kept in SendPluProgressBar. Its parent is the
            ' list view, so it is drawn over the list.
            SendPluProgressBar = New ProgressBar
            Rect = lvi.Bounds
            Rect.Width = frmMain.lvProgress.Columns(2).Width
            ' The bar is shifted right by the first two column widths so it covers the status
            ' column. With columns 120, 100 and 200 wide, it starts 220 pixels right of the row's
            ' left edge and is 200 wide.
            Rect.X += frmMain.lvProgress.Columns(1).Width + frmMain.lvProgress.Columns(0).Width
            SendPluProgressBar.Parent = frmMain.lvProgress
            SendPluProgressBar.SetBounds(Rect.X, Rect.Y, Rect.Width, Rect.Height)
            SendPluProgressBar.Style = ProgressBarStyle.Continuous
            SendPluProgressBar.Visible = True

            frmMain.Cursor = Cursors.Default

            ' Tables(0) is read here for every scale type, so the dataset must have at least one
            ' table even when DallazaArgeo sends Scale.Articles.
            Debug.Print(String.Concat("PluDataSet.Tables(0).Rows.Count >>> ", CStr(PluDataSet.Tables(0).Rows.Count)))

            Dim TxtValue As String
            Dim qty As Long = 0
            Dim qtyFail As Long = 0
            Dim qtyArticles As Long = 0

            ' False keeps DallazaArgeo out of the dataset loop below; every other type sets it to
            ' True in the Else branch.
            Dim SendAriclesToScale As Boolean = False

            If Scale.Type = cScale.ScaleType.DallazaArgeo Then

                ' Maximum equals the article count and the value grows by one per article, so the
                ' bar is full on the last one.
                SendPluProgressBar.Maximum = Scale.Articles.Count

                qtyArticles = Scale.Articles.Count
                SendPluProgressBar.Value = CInt(qty)

                For Each Article As cArticle In Scale.Articles

                    qty += 1

                    ' The counter is raised before the send, so the status shows the article now
                    ' being sent, for example "3 / 10".
                    frmMain.tsSlItems.Text = qty.ToString
                    frmMain.tsslblStatus.Text = String.Concat(MUI.UiText(1323), " ", MUI.UiText(1273), " ", qty.ToString, " / ", qtyArticles.ToString)

                    SendPluProgressBar.Value = CInt(qty)

                    ' Dallaza articles are changed in place inside Scale.Articles, so the stripped
                    ' name and texts stay on those objects after the send. Texts 0 to 50 are
                    ' processed here, against 0 to 39 in the dataset path.
                    If Scale.RemoveOnlyCharacters_Dlzne Then

#Region " Dlzne "

                        ' If the rules throw on an article, for example on a Nothing text or an
                        ' index past the end of Texts, it keeps whatever was already replaced and
                        ' is still sent.
                        Try

                            ' Each Replace is case-sensitive, so lower-case and upper-case letters
                            ' are handled in two separate chains.
                            Article.Name = Article.Name.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                            Article.Name = Article.Name.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                            For i As Integer = 0 To 50

                                Article.Texts(i) = Article.Texts(i).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                                Article.Texts(i) = Article.Texts(i).Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                            Next

                        Catch ex As Exception
                        End Try

#End Region

                    End If

                    If Scale.RemoveOnlyCharacters_Makcene Then

#Region " Makcene "

                        Try
                            ' The name also has ä and ô replaced here, but the text lines below
                            ' replace only the eight other letters.
                            Article.Name = Article.Name.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                            Article.Name = Article.Name.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                            For i As Integer = 0 To 50

                                Article.Texts(i) = Article.Texts(i).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r")
                                Article.Texts(i) = Article.Texts(i).Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R")

                            Next
                        Catch ex As Exception
                        End Try

#End Region

                    End If


                    ' iResult is overwritten for each article, so only the last result is left
                    ' after the loop.
                    iResult = CInt(mDallaza.SendArticle(Scale, Article))    ' send plu

                Next

                frmMain.tsslblStatus.Text = ""

                ' The status cell shows how many articles were passed to SendArticle, not how many
                ' succeeded.
                lvi.SubItems(2).Text = String.Concat(qty.ToString, " ", MUI.UiText(1273), " ", MUI.UiText(1324)) ' plu odoslanych ...

                ' SendScalesPluToScale releases the bar after the send.
                SendPluProgressBar.Visible = False

            Else
                SendAriclesToScale = True
            End If


            If SendAriclesToScale Then

                ' An empty table skips the loop and the link close, shows the "none sent" text and
                ' sets mOk = True.
                If PluDataSet.Tables(0).Rows.Count > 0 Then

                    SendPluProgressBar.Maximum = PluDataSet.Tables(0).Rows.Count

                    qtyArticles = PluDataSet.Tables(0).Rows.Count
                    ' qtyFail is still 0 here, so the bar starts empty.
                    SendPluProgressBar.Value = CInt(qtyFail)

                    ' The check window is shown only when each item is queried before sending.
                    ' Each check result is put in front of txtStatus, so the newest line is at the
                    ' top.
                    If Scale.CheckItemBeforSend Then
                        PLUSendForm.Owner = frmMain
                        PLUSendForm.txtStatus.Text = ""
                        PLUSendForm.Show()
                    End If

                    ' mArticle is one shared object reused for every row. Fields set only when a
                    ' column is not DBNull, and Traceability when TraceabilityId is DBNull, keep
                    ' the values from the previous row.
                    For Each Row In PluDataSet.Tables(0).Rows

                        Debug.Print("READING PLUs >>> " & Row("PLU").ToString() & " " & Row("Name"))

                        ' CLng, CDec, CBool and CStr throw on DBNull, so a null in any of these
                        ' required columns stops the whole send through the outer Catch.
                        mArticle.Id = CLng(Row("ID"))
                        mArticle.Code = CLng(Row("Code"))
                        mArticle.PluNumber = CLng(Row("PLU"))
                        mArticle.Price = CDec(Row("Price"))
                        mArticle.Weighed = CBool(Row("Weighed"))
                        mArticle.Shelf = CLng(Row("Shelf"))
                        mArticle.Font = CLng(Row("Font"))
                        mArticle.Tare = CDec(Row("Tare"))
                        mArticle.BestBefore = CLng(Row("BestBefore"))

                        mArticle.Label.Id = CLng(Row("Label"))
                        ' Only the label Id comes from the row; GetLabel fills the rest of
                        ' mArticle.Label from the data store.
                        PublicVariables.DataStore.GetLabel(mArticle.Label)

                        mArticle.VAT = CLng(Row("VAT"))

                        mArticle.EAN13 = CStr(Row("EAN13"))

                        mArticle.TextsFonts(1) = CLng(Row("Font01"))
                        mArticle.TextsFonts(2) = CLng(Row("Font02"))
                        mArticle.TextsFonts(3) = CLng(Row("Font03"))
                        mArticle.TextsFonts(4) = CLng(Row("Font04"))
                        mArticle.TextsFonts(5) = CLng(Row("Font05"))
                        mArticle.TextsFonts(6) = CLng(Row("Font06"))
                        mArticle.TextsFonts(7) = CLng(Row("Font07"))
                        mArticle.TextsFonts(8) = CLng(Row("Font08"))
                        mArticle.TextsFonts(9) = CLng(Row("Font09"))
                        mArticle.TextsFonts(10) = CLng(Row("Font10"))

                        mArticle.KeyNumber = CLng(Row("KeyNumber"))

                        TxtValue = CStr(Row("Name"))

                        mArticle.OriginalName = TxtValue

                        ' Names longer than 25 characters are cut to their first 25, while
                        ' OriginalName keeps the full text: a 30-character name is sent as
                        ' characters 0 to 24.
                        If TxtValue.Length > 25 Then

                            mArticle.Name = TxtValue.Substring(0, 25)

                        Else

                            mArticle.Name = CStr(Row("Name"))

                        End If

                        mArticle.UseNameAsTexts = CBool(Row("UseNameAsTexts"))

                        ' When the column is DBNull, NameAsTextCount keeps the value from the
                        ' previous row or its earlier value.
                        If Not IsDBNull(Row("NameAsTextCount")) Then

                            mArticle.NameAsTextCount = CInt(Row("NameAsTextCount"))

                        Else


                        End If

                        If Not IsDBNull(Row("LongTextsStartAt")) Then

                            mArticle.LongTextsStartAt = CInt(Row("LongTextsStartAt"))

                        Else


                        End If

                        mArticle.Texts(0) = CStr(Row("Description01"))
                        mArticle.Texts(1) = CStr(Row("Description02"))
                        mArticle.Texts(2) = CStr(Row("Description03"))
                        mArticle.Texts(3) = CStr(Row("Description04"))
                        mArticle.Texts(4) = CStr(Row("Description05"))
                        mArticle.Texts(5) = CStr(Row("Description06"))
                        mArticle.Texts(6) = CStr(Row("Description07"))
                        mArticle.Texts(7) = CStr(Row("Description08"))
                        mArticle.Texts(8) = CStr(Row("Description09"))
                        mArticle.Texts(9) = CStr(Row("Description10"))
                        mArticle.Texts(10) = CStr(Row("Description11"))
                        mArticle.Texts(11) = CStr(Row("Description12"))
                        mArticle.Texts(12) = CStr(Row("Description13"))
                        mArticle.Texts(13) = CStr(Row("Description14"))
                        mArticle.Texts(14) = CStr(Row("Description15"))
                        mArticle.Texts(15) = CStr(Row("Description16"))
                        mArticle.Texts(16) = CStr(Row("Description17"))
                        mArticle.Texts(17) = CStr(Row("Description18"))
                        mArticle.Texts(18) = CStr(Row("Description19"))
                        mArticle.Texts(19) = CStr(Row("Description20"))

                        ' If the table has no Description21 or later column, Row throws and the
                        ' assignments stop at the first missing one. The remaining Texts entries
                        ' keep the values from the previous row.
                        Try
                            mArticle.Texts(20) = CStr(Row("Description21"))
                            mArticle.Texts(21) = CStr(Row("Description22"))
                            mArticle.Texts(22) = CStr(Row("Description23"))
                            mArticle.Texts(23) = CStr(Row("Description24"))
                            mArticle.Texts(24) = CStr(Row("Description25"))
                            mArticle.Texts(25) = CStr(Row("Description26"))
                            mArticle.Texts(26) = CStr(Row("Description27"))
                            mArticle.Texts(27) = CStr(Row("Description28"))
                            mArticle.Texts(28) = CStr(Row("Description29"))
                            mArticle.Texts(29) = CStr(Row("Description30"))
                            mArticle.Texts(30) = CStr(Row("Description31"))
                            mArticle.Texts(31) = CStr(Row("Description32"))
                            mArticle.Texts(32) = CStr(Row("Description33"))
                            mArticle.Texts(33) = CStr(Row("Description34"))
                            mArticle.Texts(34) = CStr(Row("Description35"))
                            mArticle.Texts(35) = CStr(Row("Description36"))
                            mArticle.Texts(36) = CStr(Row("Description37"))
                            mArticle.Texts(37) = CStr(Row("Description38"))
                            mArticle.Texts(38) = CStr(Row("Description39"))
                            mArticle.Texts(39) = CStr(Row("Description40"))

                        Catch ex As Exception

                        End Try

                        Try

                            ' Columns Description32 to Description40 are copied again into Texts
                            ' 41 to 49, in a separate Try so missing columns do not stop the send.
                            mArticle.Texts(41) = CStr(Row("Description32")) ' dalsich textov
                            mArticle.Texts(42) = CStr(Row("Description33"))
                            mArticle.Texts(43) = CStr(Row("Description34"))
                            mArticle.Texts(44) = CStr(Row("Description35"))
                            mArticle.Texts(45) = CStr(Row("Description36"))
                            mArticle.Texts(46) = CStr(Row("Description37"))
                            mArticle.Texts(47) = CStr(Row("Description38"))
                            mArticle.Texts(48) = CStr(Row("Description39"))
                            mArticle.Texts(49) = CStr(Row("Description40"))
                        Catch ex As Exception

                        End Try

                        mArticle.UseLongText = CBool(Row("UseContText"))
                        mArticle.LongText = CStr(Row("ContinuousText"))

                        ' The order matters: the texts are cleared from LongTextsStartAt first,
                        ' then the name split fills texts, and then the long text is added from
                        ' the same start index.
                        If mArticle.UseLongText Then
                            PublicVariables.EpCom.ClearArticleTexts(mArticle, mArticle.LongTextsStartAt)
                        End If

                        If mArticle.UseNameAsTexts Then

                            ' The width argument is 25 for EuroScale and Pelravio and 30 for
                            ' DallazaArgeo. Any other type skips the split.
                            Select Case Scale.Type
                                Case cScale.ScaleType.EuroScale, cScale.ScaleType.Pelravio
                                    ' Only the width changes by type, 25 for EuroScale and
                                    ' Pelravio and 30 for DallazaArgeo. Any other type does not
                                    ' split the name.
                                    PublicVariables.EpCom.SplitArticleNameToTexts(mArticle, 25, True)
                                Case cScale.ScaleType.DallazaArgeo
                                    PublicVariables.EpCom.SplitArticleNameToTexts(mArticle, 30, True)
                            End Select

                        End If

                        If mArticle.LongText.Length > 0 Then

                            Select Case Scale.Type
                                Case cScale.ScaleType.EuroScale, cScale.ScaleType.Pelravio
                                    ' The last two arguments are 25 and 40 for EuroScale and
                                    ' Pelravio, and 30 and 50 for DallazaArgeo; other types add no
                                    ' long text.
                                    PublicVariables.EpCom.AddLongTextToArticleTexts(mArticle, mArticle.LongText, mArticle.LongTextsStartAt, 25, 40)
                                Case cScale.ScaleType.DallazaArgeo
                                    PublicVariables.EpCom.AddLongTextToArticleTexts(mArticle, mArticle.LongText, mArticle.LongTextsStartAt, 30, 50)
                            End Select

                        End If

                        If Not IsDBNull(Row("TraceabilityId")) Then

                            mArticle.Traceability.Id = CLng(Row("TraceabilityId")) ' прослеживаемость

                            PublicVariables.DataStore.GetTraceability(mArticle.Traceability)

                            ' A positive traceability code turns traceability on with that code.
                            ' Otherwise the code is 0 and the flag is taken from the loaded
                            ' record's UseTraceability.
                            If mArticle.Traceability.Code > 0 Then

                                mArticle.PLU_TraceabilityCode = CInt(mArticle.Traceability.Code) ' traceability code
                                mArticle.PLU_UseTraceability = True

                            Else

                                mArticle.PLU_TraceabilityCode = 0
                                mArticle.PLU_UseTraceability = mArticle.Traceability.UseTraceability

                            End If

                        Else

                            mArticle.PLU_TraceabilityCode = 0
                            mArticle.PLU_UseTraceability = mArticle.Traceability.UseTraceability

                        End If

                        ' The character rules run after the name split and the long text, so the
                        ' texts built there are converted too, though only indices 0 to 39.
                        If Scale.RemoveOnlyCharacters_Dlzne Then

#Region " Dlzne "

                            Try

                                mArticle.Name = mArticle.Name.Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                                mArticle.Name = mArticle.Name.Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                                For i As Integer = 0 To 39

                                    mArticle.Texts(i) = mArticle.Texts(i).Replace("á", "a").Replace("é", "e").Replace("í", "i").Replace("ý", "y").Replace("ú", "u").Replace("ó", "o").Replace("ĺ", "l").Replace("ä", "a").Replace("ô", "o")
                                    mArticle.Texts(i) = mArticle.Texts(i).Replace("Á", "A").Replace("É", "E").Replace("Í", "I").Replace("Ý", "Y").Replace("Ú", "U").Replace("Ó", "O").Replace("Ĺ", "L").Replace("Ä", "A").Replace("Ô", "O")

                                Next
                            Catch ex As Exception
                            End Try

#End Region

                        End If

                        If Scale.RemoveOnlyCharacters_Makcene Then

#Region " Makcene "

                            Try
                                mArticle.Name = mArticle.Name.Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r").Replace("ä", "a").Replace("ô", "o")
                                mArticle.Name = mArticle.Name.Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R").Replace("Ä", "A").Replace("Ô", "O")

                                For i As Integer = 0 To 39

                                    mArticle.Texts(i) = mArticle.Texts(i).Replace("ľ", "l").Replace("š", "s").Replace("č", "c").Replace("ť", "t").Replace("ž", "z").Replace("ň", "n").Replace("ď", "d").Replace("ř", "r")
                                    mArticle.Texts(i) = mArticle.Texts(i).Replace("Ľ", "L").Replace("Š", "S").Replace("Č", "C").Replace("Ť", "T").Replace("Ž", "Z").Replace("Ň", "N").Replace("Ď", "D").Replace("Ř", "R")
                                Next
                            Catch ex As Exception
                            End Try

#End Region

                        End If

                        ' ConvertToScaleChars runs after the two Replace passes, on the name and
                        ' on Texts 0 to 39.
                        If Scale.RemoveNationalCharacters Then

                            mArticle.Name = PublicVariables.ConvertToScaleChars(mArticle.Name)

                            For i As Integer = 0 To 39

                                mArticle.Texts(i) = PublicVariables.ConvertToScaleChars(mArticle.Texts(i))

                            Next

                        End If

                        ' The family is loaded by article Id into mArticle.Family just before the
                        ' send.
                        PublicVariables.DataStore.GetPluFamily(mArticle.Family, mArticle.Id)

                        ' qty counts articles tried, whatever their result. The section number is
                        ' copied from the scale to every article.
                        qty += 1
                        frmMain.tsSlItems.Text = qty.ToString()
                        mArticle.PLUSectionId = CInt(Scale.Section.Number)

                        Select Case Scale.Type '            scale type

#Region " ... "

                            Case cScale.ScaleType.EuroScale

                                ' Without a full wipe, the item with this code is erased first so
                                ' the full send replaces it. An erase result (4 when the scale has
                                ' no such item) or exception is ignored and the send still goes ahead.
                                If Not KillAllPlus Then
                                    Try

#Region " Toto by som mal prerobit puvodne to stalo 10 sekund savu. "
                                        ' !!! ZMENEN KOD Z 65 na 1 
#End Region

                                        ' Erase_Item gets part number 1 and the article code.
                                        Dim PartNumber As Integer = 1

                                        Debug.Print(String.Concat("ERASE PLUS >>> ", mArticle.Code.ToString))

                                        EuroScale.Erase_Item(PartNumber, CInt(mArticle.Code))

                                    Catch ex As Exception

                                    End Try
                                End If

                                ' With UseOnlyCodeNumbers the PLU number is zeroed before both the
                                ' check and the send, so the match test further on compares the
                                ' scale's PLU with 0.
                                If Scale.UseOnlyCodeNumbers Then
                                    mArticle.PluNumber = 0
                                End If

                                If (Scale.CheckItemBeforSend) Then

#Region "Toto by som mal prerobit puvodne to stalo 10 sekund savu <Sleep()>. "

                                    Debug.Print(String.Concat("CHECK BEFORE SEND : PLU CODE >>> ", mArticle.Code.ToString))

                                    ' The query object carries only the code, so the scale is
                                    ' looked up by code and its reply fills OK, NotExists and
                                    ' PluNumber.
                                    Dim ItemOnScale As New cArticle
                                    ItemOnScale.Code = mArticle.Code
                                    ' StartQuerying is set only with ApplyAutoRestart but is
                                    ' always cleared after the query. CounterQuerying is reset
                                    ' before each query.
                                    CounterQuerying = 0

                                    If mSettings.ApplyAutoRestart Then
                                        StartQuerying = True
                                        Debug.Print("StartQuerying >>> ")
                                    End If

                                    Try
                                        Debug.Print("QueryItem >>> " & ItemOnScale.Name & " /// " & ItemOnScale.PLU.Plu.ToString())
                                        Scale.QueryItem(ItemOnScale, True)

                                    Catch ex As Exception
                                        Debug.Print(ex.Message)
                                    End Try

                                    If mSettings.ApplyAutoRestart Then Debug.Print("Stop StartQuerying >>> ")
                                    StartQuerying = False

                                    ' The item is sent when the scale reports it missing, or when
                                    ' the query is OK and both PLU numbers match. An OK query with
                                    ' different numbers is skipped and shown as a mismatch: code
                                    ' 123 at PLU 5 on the scale and PLU 7 on the PC is not sent. A
                                    ' failed query for an existing item sends nothing. When
                                    ' nothing is sent, iResult keeps its earlier value.
                                    If ItemOnScale.OK Then

                                        '''' If article not exist on scale, send to scale
                                        If ItemOnScale.NotExists Then

                                            PLUSendForm.txtStatus.Text = "PLU " & CStr(mArticle.PluNumber.ToString("0000")) & " | neexistuje - odoslané " & vbCrLf & PLUSendForm.txtStatus.Text

                                            Debug.Print(String.Concat("Send_FullItem 1 : PLU >>> ", mArticle.PLU.ToString()))

                                            iResult = EuroScale.Send_FullItem(mArticle.PLU)
                                            Debug.Print(String.Concat("Send_FullItem 1 : PLU >>> ", mArticle.PLU.ToString(), " ||| DONE"))

                                        ElseIf ItemOnScale.PluNumber = mArticle.PluNumber Then

                                            Debug.Print(String.Concat("Send_FullItem 2 : PLU >>> ", mArticle.PLU.ToString()))

                                            PLUSendForm.txtStatus.Text = "Kód : " & CStr(mArticle.Code.ToString("000000")) & " | PLU : " & CStr(mArticle.PluNumber.ToString("0000")) & " | Zhoda - odoslané " & vbCrLf & PLUSendForm.txtStatus.Text

                                            iResult = EuroScale.Send_FullItem(mArticle.PLU)
                                            Debug.Print(String.Concat("Send_FullItem 2 : PLU >>> ", mArticle.PLU.ToString(), " ||| DONE"))

                                        Else

                                            PLUSendForm.txtStatus.Text = "Kód : " & CStr(mArticle.Code.ToString("000000")) & " | PLU PC: " & CStr(mArticle.PluNumber.ToString("0000")) & " | PLU váha: " & CStr(ItemOnScale.PluNumber.ToString("0000")) & " | Nezhoda - neodoslané " & vbCrLf & PLUSendForm.txtStatus.Text

                                            Debug.Print(String.Concat("Send_FullItem 3 : PLU >>> ", mArticle.PLU.ToString(), " ||| Nezhoda - neodoslané"))

                                        End If

                                    Else

                                        If ItemOnScale.NotExists Then

                                            PLUSendForm.txtStatus.Text = "PLU " & CStr(mArticle.PluNumber.ToString("0000")) & " | PLU neexistuje - odoslané " & vbCrLf & PLUSendForm.txtStatus.Text

                                            Debug.Print(String.Concat("Send_FullItem 4 : PLU >>> ", mArticle.PLU.ToString()))

                                            iResult = EuroScale.Send_FullItem(mArticle.PLU)

                                            Debug.Print(String.Concat("Send_FullItem 4 : PLU >>> ", mArticle.PLU.ToString(), " ||| DONE"))

                                        End If
                                    End If

#End Region

                                Else

                                    Debug.Print(String.Concat("Send_FullItem 5 : PLU >>> ", mArticle.PLU.ToString()))

                                    ' Without the check every article is sent in full with no
                                    ' query first.
                                    iResult = EuroScale.Send_FullItem(mArticle.PLU)

                                    Debug.Print(String.Concat("Send_FullItem 5 : PLU >>> ", mArticle.PLU.ToString(), " ||| DONE"))

                                End If

                            Case cScale.ScaleType.Pelravio

                                ' Pelravio writes the whole mArticle in one call, and its result
                                ' goes to the same SendError test.
                                iResult = mPelravio.WriteArticle(mArticle)

                            Case cScale.ScaleType.DallazaArgeo

                                Debugger.Break()

#End Region

                        End Select
                        ' The first failed send is kept; the other articles still go out.
                        If iResult <> 0 AndAlso SendError = 0 Then SendError = iResult

                        frmMain.tsslblStatus.Text = String.Concat(MUI.UiText(1323), " ", MUI.UiText(1273), " ", qty.ToString, " / ", qtyArticles.ToString)
                        SendPluProgressBar.Value = CInt(qty)

                    Next Row

                    ' The link is closed after the last row: EuroScale is reset and Pelravio is
                    ' closed. DallazaArgeo has no step here because its articles were sent earlier.
                    Select Case Scale.Type '            scale type

                        Case cScale.ScaleType.EuroScale

                            ' Reset closes the EuroScale session opened by Configure once all rows
                            ' have been sent.
                            EuroScale.Reset()

                        Case cScale.ScaleType.Pelravio

                            iResult = CInt(mPelravio.CloseScale)

                        Case cScale.ScaleType.DallazaArgeo

                    End Select

                    lvi.SubItems(2).Text = String.Concat(qty.ToString, " ", MUI.UiText(1273), " ", MUI.UiText(1324)) ' plu odoslanych ...
                    ' The failure text uses SendError with no type offset, unlike the connection
                    ' errors: a send result of 5 shows ErrorDescription(5) instead of the count.
                    If SendError <> 0 Then lvi.SubItems(2).Text = ErrorDescription(SendError)

                    ' mOk is True only when every article's result was 0.
                    mOk = (SendError = 0)

                Else

                    lvi.SubItems(2).Text = String.Concat("0 ", MUI.UiText(1273), " ", MUI.UiText(1326)) ' no plu was send !!!

                    ' EuroScale is reset even when no row was sent, because Configure already ran
                    ' for it.
                    If Scale.Type = cScale.ScaleType.EuroScale Then
                        EuroScale.Reset()
                    End If

                    mOk = True

                End If

            End If

            ' The timer is stopped only on the normal path; the Catch below does not stop it.
            AutoContinueTimer.Stop()

        Catch ex As Exception

            ' The Catch puts back the cursor, marks the send as failed, logs the stack trace and
            ' message, and returns -1.
            frmMain.Cursor = Cursors.Default
            Debug.Print(String.Concat("ERROR SendPluDataSetToScale >>> ", ex.StackTrace))
            Debug.Print(ex.Message)
            mOk = False
            ' The log entry names this file and routine with the machine and user names, followed
            ' by the stack trace and message.
            iLog.SaveErrLog("cApplication.vb", "SendPluDataSetToScale", My.Computer.Name, AppUser.Name, "0", "0", ex.StackTrace, ex.Message)
            SendPluDatasetToScale = -1

        Finally

        End Try

        ' This line runs after both the normal path and the Catch, but not after the early Exit
        ' Function returns.
        Debug.Print("EXIT SendPluDataSetToScale ")

    End Function

#End Region

End Class

#End Region
