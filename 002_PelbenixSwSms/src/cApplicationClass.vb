' Imports PLU articles from an XML file the user picks and stores them through
' PublicVariables.DataStore. ImportPLUFromXML parses every matching PLU element into a cArticle
' inside a cArticles collection, shows progress in rows of frmMain.lvProgress, and then hands the
' collection to ReadArticlesOptionForm. Only when that dialog closes with OK does it stamp each
' article with the selected shop, section and scale and pass it to AddArticle one by one. The
' selected shop, section and scale come from state shared across the partial cApplication class,
' and mOk is written back to that state on failure.
Imports System.Threading
Imports System.Xml


Partial Public Class cApplication

#Region "Declarations"

#End Region

#Region "Properties"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Lets the user pick an XML file and reads every /EpEdit/PLUs/PLU node into a cArticle. It
    ''' then shows the option dialog, and on OK saves each article under the selected shop,
    ''' section and scale. It returns -1 only when the outer Catch runs. A failed load or a
    ''' failed save is passed on to it. Cancelling the file dialog returns 0.
    ''' </summary>
    Public Function ImportPLUFromXML() As Long
        Dim tXmlDoc As XmlDocument
        ' One variable serves both progress rows: it points first at the parse row, then at the
        ' save row once that is inserted. The inner Catch therefore writes an error onto whichever
        ' row was inserted last.
        Dim tLvi As ListViewItem
        Dim tXmlTextWriter As XmlTextWriter

        Try
            Dim tOpenFileDialog1 As New OpenFileDialog

            ' Builds a two-entry filter, XML files then all files. FilterIndex is 1-based, so the
            ' value 1 preselects the XML entry.
            tOpenFileDialog1.Filter = EpCom.MUI.UiText(1525) & " (*.xml)|*.xml|" & EpCom.MUI.UiText(1526) & " (*.*)|*.*"
            tOpenFileDialog1.FilterIndex = 1
            ' Puts the process's current directory back after the dialog closes, so relative paths
            ' used elsewhere are not changed by where the user browsed.
            tOpenFileDialog1.RestoreDirectory = True

            ' Any result other than OK skips the whole import and falls through to Return 0.
            If tOpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Inserting at index 0 puts the newest progress row at the top. The item text is
                ' column 0, and the two added subitems become columns 1 and 2; column 2 is the one
                ' the counters and the outcome are written into.
                tLvi = frmMain.lvProgress.Items.Insert(0, "XML Import")
                tLvi.SubItems.Add(EpCom.MUI.UiText(1533))
                tLvi.SubItems.Add("")

                tXmlDoc = New XmlDocument
                ' Everything from the file load to the end of the save loop is caught by this
                ' inner Try. An unreadable file or a failing AddArticle writes the error to the
                ' progress row and is passed on to the outer Catch, which returns -1.
                Try
                    ' A malformed document raises XmlException, and a missing or locked file
                    ' raises an IO exception. Both land in the inner Catch below before any
                    ' article is built.
                    tXmlDoc.Load(tOpenFileDialog1.FileName)

                    ' The XPath is absolute and case-sensitive, so only PLU elements directly
                    ' under PLUs under a root named EpEdit are read. A file with a different root
                    ' yields an empty list, not an error.
                    Dim tNodeSet As XmlNodeList = tXmlDoc.SelectNodes("/EpEdit/PLUs/PLU")

                    Dim tArticles As New cArticles
                    Dim tCount As Integer = 0
                    ' One cArticle is created and added per matched node, so the number of
                    ' articles equals tNodeSet.Count.
                    For Each tArticleNode As XmlNode In tNodeSet
                        tCount += 1
                        ' Shows a running count against the total, for example "3 / 120" while the
                        ' third of 120 nodes is parsed.
                        tLvi.SubItems(2).Text = tCount.ToString & " / " & CStr(tNodeSet.Count)
                        ' Pauses 25 ms per node on the calling thread, so 400 nodes add at least
                        ' ten seconds to the parse.
                        Thread.Sleep(25)

                        ' Each field below sits in its own empty Try. If a child element is
                        ' absent, SelectSingleNode returns Nothing and reading InnerText throws,
                        ' and a text that does not convert makes CLng, CDec, CInt or CBool throw.
                        ' In either case only that field is skipped and keeps whatever the new
                        ' cArticle already holds, while the node itself is still added.
                        Dim tArticle As New cArticle
                        Try
                            ' CLng and CDec parse with the current culture and CLng rounds
                            ' fractions. For example "12.5" becomes 12 under a culture that uses a
                            ' dot as its decimal separator.
                            tArticle.Code = CLng(tArticleNode.SelectSingleNode("Code").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.PluNumber = CLng(tArticleNode.SelectSingleNode("Number").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Price = CDec(tArticleNode.SelectSingleNode("Price").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Weighed = CBool(tArticleNode.SelectSingleNode("Weighed").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Shelf = CLng(tArticleNode.SelectSingleNode("Shelf").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Font = CLng(tArticleNode.SelectSingleNode("Font").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            ' String fields such as Name, EAN13 and the descriptions take
                            ' InnerText unchanged, so only a missing element leaves them at their
                            ' defaults.
                            tArticle.Name = tArticleNode.SelectSingleNode("Name").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Tare = CDec(tArticleNode.SelectSingleNode("Tare").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.TareNumber = CInt(tArticleNode.SelectSingleNode("TareNumber").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.BestBefore = CLng(tArticleNode.SelectSingleNode("BestBefore").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            ' The number goes into the Id of the article's Label object. If Label
                            ' is Nothing, the resulting exception is swallowed like a missing
                            ' element.
                            tArticle.Label.Id = CLng(tArticleNode.SelectSingleNode("Label").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.VAT = CLng(tArticleNode.SelectSingleNode("VAT").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.EAN13 = tArticleNode.SelectSingleNode("EAN13").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            ' Texts(n) takes the element DescriptionNN, with n written as two
                            ' digits, for n from 1 to 40; for example Texts(7) comes from
                            ' Description07. An index outside the array's bounds throws inside the
                            ' Try, so that text is silently skipped.
                            tArticle.Texts(1) = tArticleNode.SelectSingleNode("Description01").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(2) = tArticleNode.SelectSingleNode("Description02").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(3) = tArticleNode.SelectSingleNode("Description03").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(4) = tArticleNode.SelectSingleNode("Description04").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(5) = tArticleNode.SelectSingleNode("Description05").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(6) = tArticleNode.SelectSingleNode("Description06").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(7) = tArticleNode.SelectSingleNode("Description07").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(8) = tArticleNode.SelectSingleNode("Description08").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(9) = tArticleNode.SelectSingleNode("Description09").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(10) = tArticleNode.SelectSingleNode("Description10").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(11) = tArticleNode.SelectSingleNode("Description11").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(12) = tArticleNode.SelectSingleNode("Description12").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(13) = tArticleNode.SelectSingleNode("Description13").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(14) = tArticleNode.SelectSingleNode("Description14").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(15) = tArticleNode.SelectSingleNode("Description15").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(16) = tArticleNode.SelectSingleNode("Description16").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(17) = tArticleNode.SelectSingleNode("Description17").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(18) = tArticleNode.SelectSingleNode("Description18").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(19) = tArticleNode.SelectSingleNode("Description19").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(20) = tArticleNode.SelectSingleNode("Description20").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(21) = tArticleNode.SelectSingleNode("Description21").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(22) = tArticleNode.SelectSingleNode("Description22").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(23) = tArticleNode.SelectSingleNode("Description23").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(24) = tArticleNode.SelectSingleNode("Description24").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(25) = tArticleNode.SelectSingleNode("Description25").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(26) = tArticleNode.SelectSingleNode("Description26").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(27) = tArticleNode.SelectSingleNode("Description27").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(28) = tArticleNode.SelectSingleNode("Description28").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(29) = tArticleNode.SelectSingleNode("Description29").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(30) = tArticleNode.SelectSingleNode("Description30").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(31) = tArticleNode.SelectSingleNode("Description31").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(32) = tArticleNode.SelectSingleNode("Description32").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(33) = tArticleNode.SelectSingleNode("Description33").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(34) = tArticleNode.SelectSingleNode("Description34").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(35) = tArticleNode.SelectSingleNode("Description35").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(36) = tArticleNode.SelectSingleNode("Description36").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(37) = tArticleNode.SelectSingleNode("Description37").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(38) = tArticleNode.SelectSingleNode("Description38").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(39) = tArticleNode.SelectSingleNode("Description39").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.Texts(40) = tArticleNode.SelectSingleNode("Description40").InnerText
                        Catch ex As Exception
                        End Try
                        ' ContinuousText and UseContinuousText are read into LongText and
                        ' UseLongText under different names than the XML elements.
                        Try
                            tArticle.LongText = tArticleNode.SelectSingleNode("ContinuousText").InnerText
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.UseLongText = CBool(tArticleNode.SelectSingleNode("UseContinuousText").InnerText)
                        Catch ex As Exception
                        End Try
                        ' TextsFonts(n) takes FontNN for n from 1 to 10 only, separate from the
                        ' single Font element read earlier into Font.
                        Try
                            tArticle.TextsFonts(1) = CLng(tArticleNode.SelectSingleNode("Font01").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.TextsFonts(2) = CLng(tArticleNode.SelectSingleNode("Font02").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.TextsFonts(3) = CLng(tArticleNode.SelectSingleNode("Font03").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.TextsFonts(4) = CLng(tArticleNode.SelectSingleNode("Font04").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.TextsFonts(5) = CLng(tArticleNode.SelectSingleNode("Font05").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.TextsFonts(6) = CLng(tArticleNode.SelectSingleNode("Font06").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.TextsFonts(7) = CLng(tArticleNode.SelectSingleNode("Font07").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.TextsFonts(8) = CLng(tArticleNode.SelectSingleNode("Font08").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.TextsFonts(9) = CLng(tArticleNode.SelectSingleNode("Font09").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.TextsFonts(10) = CLng(tArticleNode.SelectSingleNode("Font10").InnerText)
                        Catch ex As Exception
                        End Try
                        Try
                            tArticle.KeyNumber = CLng(tArticleNode.SelectSingleNode("KeyNumber").InnerText)
                        Catch ex As Exception
                        End Try

                        ' The article is added whether or not any field parsed. A PLU element with
                        ' no readable children still yields an article with default values.
                        tArticles.Add(tArticle)

                    Next

                    ' Parsing is reported as finished before the emptiness check, so the row shows
                    ' OK even when no PLU nodes matched.
                    tLvi.SubItems(2).Text = "OK"
                    ' The count is 0 when the XPath found nothing, which leads to the warning in
                    ' the Else branch instead of the option dialog.
                    If tArticles.Count > 0 Then
                        ' The OK flag is set on the collection before the option dialog receives
                        ' it.
                        tArticles.OK = True

                        ' The dialog is given the whole collection. Nothing is saved until it
                        ' returns, and saving happens only on OK.
                        ReadArticlesOptionForm.Articles = tArticles
                        ReadArticlesOptionForm.ShowDialog()

                        ' The result is read from the form's DialogResult property after
                        ' ShowDialog returns. Any other result ends the import with nothing saved
                        ' and still returns 0.
                        If (ReadArticlesOptionForm.DialogResult = DialogResult.OK) Then
                            ' The counter is reset so the save row counts from 1 again.
                            tCount = 0
                            ' A second progress row for the save phase is inserted above the parse
                            ' row, and tLvi now refers to this new row.
                            tLvi = frmMain.lvProgress.Items.Insert(0, EpCom.MUI.UiText(1532))
                            tLvi.SubItems.Add(EpCom.MUI.UiText(1534))
                            tLvi.SubItems.Add("")

                            Thread.Sleep(25)

                            For Each tArticle As cArticle In tArticles
                                tCount += 1
                                ' The total shown is the node count, which matches the number of
                                ' articles since the parse loop added exactly one per node.
                                tLvi.SubItems(2).Text = tCount.ToString & " / " & CStr(tNodeSet.Count)

                                ' All articles get the same shop, section and scale from the class
                                ' fields. If mSelectedShop is Nothing, the first iteration throws,
                                ' the error goes onto the save row, and the method returns -1.
                                tArticle.ShopID = mSelectedShop.Id
                                tArticle.Section = mSelectedSection
                                tArticle.Scale = mSelectedScale
                                ' Each article is flagged as importing and receives the
                                ' collection's ImportOption as it stands after the dialog closed,
                                ' so one option applies to the whole batch.
                                tArticle.Importing = True
                                tArticle.ImportOption = tArticles.ImportOption

                                ' Articles are saved one at a time. An exception from AddArticle
                                ' stops the loop, so later articles are not attempted, and the
                                ' method then returns -1.
                                PublicVariables.DataStore.AddArticle(tArticle, False, False)

                            Next

                            ' The same completion text goes both into the save row and into the
                            ' information box.
                            tLvi.SubItems(2).Text = EpCom.MUI.UiText(1535)
                            MsgBox(EpCom.MUI.UiText(1535), MsgBoxStyle.Information, EpCom.MUI.UiText(1532))

                        End If
                    Else
                        ' With no articles the collection is marked not OK and a warning is shown.
                        ' No save row is created, and the method still returns 0.
                        tArticles.OK = False
                        MsgBox(EpCom.MUI.UiText(1518), MsgBoxStyle.Exclamation, EpCom.MUI.UiText(1532))
                    End If

                Catch ex As Exception
                    tLvi.SubItems(2).Text = ex.Message
                    Throw
                End Try
            End If

            ' A return of 0 covers a cancelled file dialog, a file with no PLU nodes, a declined
            ' option dialog and a finished save alike. It does not mean that anything was stored.
            Return 0

        Catch ex As Exception
            Dim tEx As Exception = ex

            ' mOk is set to False here on failure, while none of the paths that return 0 change
            ' it.
            mOk = False
            ' The error is logged with the machine name, the user name, and the exception's source
            ' and message. The progress row already shows the message if the failure happened
            ' after the file dialog.
            iLog.SaveErrLog("cApplication.vb", "ExportPLUToXML", My.Computer.Name, My.User.Name, "0", "0", ex.Source, ex.Message, Nothing)

            ' A fixed exclamation box is shown on every failure, in addition to any message
            ' already written to the progress row.
            MsgBox("Import PLU zlyhal !", MsgBoxStyle.Exclamation, "Import PLU")

            tEx = Nothing

            ' A return of -1 is reached only through this Catch, that is, after an exception from
            ' the dialog setup, the file load, the parse loop, the option dialog or a save.
            Return -1

        Finally

        End Try

    End Function


#End Region

End Class
