' Part of cApplication that carries the article, traceability, direct-key, label, customer, scale,
' family and section operations between the user interface and PublicVariables.DataStore. The
' functions work mostly on the mSelected… fields, which hold the current shop, section, scale,
' family, article, traceability record and label. Each function returns 0 when it finishes and -1
' after an exception has been logged through iLog.SaveErrLog. The single-record delete functions
' ask for Yes/No confirmation before calling the store, and the scale, family and section
' deletions then remove the matching node from the mShops tree. mOk keeps the status of the last
' store call, and most functions set the main form's wait cursor and restore the default cursor
' when they finish or fail.
Imports Pelbenix.Sw.pcom
Imports System.Windows.Forms

Partial Public Class cApplication

#Region " Property Variables "

#End Region

#Region " Properties "

#End Region

    ''' <summary>
    ''' Fills LV with the articles that can be assigned to direct keys for ScaleID, then reloads the
    ''' scale's key assignments into mPelravio.DirectKeys.
    ''' </summary>
    Public Function ListArticles_DirectKeys(LV As System.Windows.Forms.ListView, ScaleID As Long) As Long
        Try

            ' first retrieve the plu list of all articles in database
            PublicVariables.DataStore.ListArticlesForDirectKeys(LV, ScaleID)

            ' The keys are cleared before ListDirectKeys refills them, so the refill for ScaleID
            ' starts from an empty set.
            mPelravio.ClearDirectKeys()

            PublicVariables.DataStore.ListDirectKeys(mPelravio.DirectKeys, ScaleID)

        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", "ListArticles_DirectKeys", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            ' A Return -1 in the Catch block leaves -1 in the function's result, and this check
            ' keeps it. Every run that did not fail ends with 0.
            If ListArticles_DirectKeys <> -1 Then ListArticles_DirectKeys = 0
        End Try

    End Function
    ''' <summary>
    ''' Fills LV with the articles of SectionID. It returns 0 or -1 in the same way as
    ''' ListArticles_DirectKeys.
    ''' </summary>
    Public Function ListArticles_Section(LV As System.Windows.Forms.ListView, SectionID As Long) As Long
        Try

            PublicVariables.DataStore.ListArticles_Section(LV, SectionID)

            ' Only DallazaArgeo scales raise this event, and only once the list is filled, so
            ' handlers see the complete list.
            If SelectedScale.Type = cScale.ScaleType.DallazaArgeo Then SelectedScale.DoRaiseEvent_ArticlesListed()


        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", "ListArticles_Scale", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            If ListArticles_Section <> -1 Then ListArticles_Section = 0
        End Try

    End Function
    ''' <summary>
    ''' With WithFormular set, the function reloads the selected article from the store, brings its
    ''' text blocks into line with the selected scale, and lets the article validate itself through
    ''' Update before it is written. Without it, mArticle is written as it already stands, provided
    ''' its OK flag is set.
    ''' </summary>
    Public Function UpdateArticle(Optional WithFormular As Boolean = True) As Long
        Try
            If WithFormular Then

                ' From here on, mArticle is the article being edited, tied to the currently
                ' selected section and scale.
                mArticle = mSelectedArticle

                mArticle.Section = mSelectedSection
                mArticle.Scale = mSelectedScale
                ' A family of its own, as in AddArticle: GetArticle loads the article's own
                ' family into it, which must not change the family the tree shows.
                mArticle.Family = New cFamily With {.Id = mSelectedFamily.Id}

                ' GetArticle runs after Section, Scale and Family are set, because the store reads
                ' the article's data into this object.
                PublicVariables.DataStore.GetArticle(mArticle)

                If mSelectedScale.Type = cScale.ScaleType.DallazaArgeo Then
                    ' On DallazaArgeo scales, the article takes its ingredients from the selected
                    ' scale.
                    mArticle.Ingredients = mSelectedScale.Ingredients

                    ' Every existing text block of the article is given the scale's printer line
                    ' length before the comparison below.
                    For Each article_textblock As TextBlock_Dallaza In mArticle.TextBlocks_Dallaza
                        article_textblock.Printer_LineLength = mSelectedScale.PrinterLineLength
                    Next

                    ' An article without text blocks gets one new block for each scale block, and
                    ' only the block's name is copied. For example, a scale with blocks named A
                    ' and B gives the article two new blocks, A and B.
                    If mArticle.TextBlocks_Dallaza.Count = 0 Then ' Copy
                        If mSelectedScale.TextBlocks_Dallaza.Count > 0 Then
                            For Each mtextblock_dallaza As TextBlock_Dallaza In mSelectedScale.TextBlocks_Dallaza
                                Dim ar_mtextblock As New TextBlock_Dallaza
                                ar_mtextblock.Name = mtextblock_dallaza.Name
                                mArticle.Add_TextBlocks_Dallaza(ar_mtextblock)
                            Next
                        End If
                    Else
                        ' Existing blocks are matched to scale blocks by the scale block's Index.
                        ' The name, line count and line length are taken from the scale block, so
                        ' this line length replaces the one set in the loop above.
                        If mSelectedScale.TextBlocks_Dallaza.Count > 0 Then
                            For Each mtextblock_dallaza As TextBlock_Dallaza In mSelectedScale.TextBlocks_Dallaza
                                ' Any exception raised while copying one block is ignored, so the
                                ' remaining scale blocks are still copied.
                                Try
                                mArticle.TextBlocks_Dallaza.Item(mtextblock_dallaza.Index).Name = mtextblock_dallaza.Name
                                mArticle.TextBlocks_Dallaza.Item(mtextblock_dallaza.Index).Printer_LinesCount = mtextblock_dallaza.Printer_LinesCount
                                mArticle.TextBlocks_Dallaza.Item(mtextblock_dallaza.Index).Printer_LineLength = mtextblock_dallaza.Printer_LineLength
                                Catch ex As Exception
                                End Try
                            Next
                        End If
                    End If

                End If

                ' Update sets mArticle.OK, and the store write below happens only when that flag
                ' is true.
                mArticle.Update()

                If mArticle.OK Then
                    'PanelEn R/W Fault
                    PublicVariables.DataStore.UpdateArticle(mArticle)
                    mOk = mArticle.OK
                Else
                    'PanelFr car on essaye d'écrire sans handle la base avec mdfix.V10 dans Program Files à la racine de la clef USB
                    ' et sans la base dans Program Files
                End If

            Else
                ' This path neither reloads nor validates, so the caller must have filled mArticle
                ' and its OK flag already.
                If mArticle.OK Then
                    'PanelEn R/W Fault
                    PublicVariables.DataStore.UpdateArticle(mArticle)
                    mOk = mArticle.OK
                Else
                    'PanelFr car on essaye d'écrire sans handle la base avec mdfix.V10 dans Program Files à la racine de la clef USB
                    ' et sans la base dans Program Files
                End If
            End If
            ' EpCom.OK mirrors the article's final status. It is not set when an exception skips
            ' this line.
            PublicVariables.EpCom.OK = mArticle.OK

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "UpdateArticle", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            If UpdateArticle <> -1 Then UpdateArticle = 0

        End Try

    End Function
    ''' <summary>
    ''' Works like UpdateArticle for traceability records. With WithFormular set, it ties the
    ''' selected record to the selected scale, reloads it, validates it with Update, and writes it
    ''' only when OK is true. Otherwise it writes mTraceability as it stands.
    ''' </summary>
    Public Function UpdateTraceability(Optional WithFormular As Boolean = True) As Long
        Try
            If WithFormular Then

                mTraceability = mSelectedTraceability

                mTraceability.Scale = mSelectedScale


                PublicVariables.DataStore.GetTraceability(mTraceability)

                mTraceability.Update()

                If mTraceability.OK Then

                    PublicVariables.DataStore.UpdateTraceability(mTraceability)
                    mOk = mTraceability.OK
                Else

                    'PanelFr car on essaye d'écrire sans handle la base avec mdfix.V10 dans Program Files à la racine de la clef USB
                    ' et sans la base dans Program Files
                End If

            Else
                If mTraceability.OK Then

                    PublicVariables.DataStore.UpdateTraceability(mTraceability)
                    mOk = mTraceability.OK
                Else

                    'PanelFr car on essaye d'écrire sans handle la base avec mdfix.V10 dans Program Files à la racine de la clef USB
                    ' et sans la base dans Program Files
                End If
            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "UpdateTraceability", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            If UpdateTraceability <> -1 Then UpdateTraceability = 0

        End Try

    End Function
    ''' <summary>
    ''' Opens the batch PLU-code dialog, owned by the main form, with the selected article's code as
    ''' a sample. It changes the codes in the store only when the dialog leaves the operation marked
    ''' OK, then relists the scale's articles. With no explicit result assignment, success returns
    ''' the default 0.
    ''' </summary>
    Public Function BatchChangeArticleCode() As Long
        Try
            Dim aBatchOperation As New BatchOperation
            Dim aBatchPLUCodeForm As New BatchPLUCodeForm

            ' For example, an article code of 1234 is passed to the dialog as the text "1234".
            aBatchOperation.PluCodeSample = mSelectedArticle.Code.ToString

            aBatchPLUCodeForm.BatchOperation = aBatchOperation

            aBatchPLUCodeForm.Owner = frmMain
            ' ShowDialog blocks until the form closes, so aBatchOperation.OK is read only after
            ' the user has confirmed or cancelled.
            aBatchPLUCodeForm.ShowDialog()


            ' When the dialog is cancelled, the cursor is never changed and nothing is written.
            If aBatchOperation.OK Then

                frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
                aBatchOperation.ScaleId = mSelectedScale.Id
                PublicVariables.DataStore.ChangeArticleCode(aBatchOperation)

                ' The list is refreshed from the store, so the view shows the codes after the
                ' change.
                ListArticles_Scale(frmMain.lvContent, PublicVariables.EpCom.SelectedScale.Id)
                frmMain.Cursor = System.Windows.Forms.Cursors.Default

            End If

            aBatchOperation = Nothing
            aBatchPLUCodeForm = Nothing


        Catch ex As Exception
            frmMain.Cursor = System.Windows.Forms.Cursors.Default
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "BatchChangeArticleCode", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Deletes the article PLUs of the selected scale in one store call, without any confirmation
    ''' prompt, then refreshes the main list.
    ''' </summary>
    Public Function BatchDeleteArticlePLU() As Long
        Try
            Dim aBatchOperation As New BatchOperation

            frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            aBatchOperation.ScaleId = mSelectedScale.Id
            PublicVariables.DataStore.BatchDeleteArticlePLU(aBatchOperation)

            ListArticles_Scale(frmMain.lvContent, PublicVariables.EpCom.SelectedScale.Id)
            frmMain.Cursor = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            frmMain.Cursor = System.Windows.Forms.Cursors.Default
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "BatchDeleteArticlePLU", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
        End Try

    End Function
    ''' <summary>
    ''' Assigns PluID to KeyNumber in memory first and then in the store for the selected scale. If
    ''' the store call throws, the in-memory key keeps the new value while -1 is returned.
    ''' </summary>
    Public Function UpdateDirectKeys(KeyNumber As Long, PluID As Long) As Long
        Try
            mPelravio.DirectKeys(KeyNumber) = PluID

            PublicVariables.DataStore.UpdateDirectKeys(KeyNumber, PluID, mSelectedScale.Id)

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "UpdateDirectKeys", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            If UpdateDirectKeys <> -1 Then UpdateDirectKeys = 0

        End Try

    End Function
    ''' <summary>
    ''' Stores the selected state of the selected article. mOk then takes the article's OK flag as
    ''' the store left it.
    ''' </summary>
    Public Function SelectArticle(SelectedState As Boolean) As Long
        Try
            PublicVariables.DataStore.SelectArticle(mSelectedArticle, SelectedState)
            mOk = mSelectedArticle.OK

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "SelectArticle", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            If SelectArticle <> -1 Then SelectArticle = 0

        End Try

    End Function
    ''' <summary>
    ''' Same as SelectArticle for the selected traceability record. With an empty Finally block,
    ''' success returns the default 0.
    ''' </summary>
    Public Function SelectTraceability(SelectedState As Boolean) As Long
        Try
            PublicVariables.DataStore.SelectTraceability(mSelectedTraceability, SelectedState)
            mOk = mSelectedTraceability.OK

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "SelectTraceability", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Loads the article so its name can be shown in the prompt, and deletes it only on Yes.
    ''' DeleteAlsoIngredients is passed on to the store unchanged. On No, nothing is deleted, mOk is
    ''' left unchanged and the result is 0.
    ''' </summary>
    Public Function DeleteArticle(ArticleID As Long, DeleteAlsoIngredients As Boolean) As Long
        Try
            frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            'Transfer ID to Article object
            mArticle.Id = ArticleID
            ' The section, scale and family ids come from the current selection and are written
            ' into the objects mArticle already holds, before GetArticle loads the record.
            mArticle.Section.Id = mSelectedSection.Id
            mArticle.Scale.Id = mSelectedScale.Id
            mArticle.Family.Id = mSelectedFamily.Id

            'Retrieve all informations of the record from the Database 
            PublicVariables.DataStore.GetArticle(mArticle)


            ' The prompt is the UI text, a line break, the article name and " ?", with the scale
            ' name as the title.
            Dim msgresult As MsgBoxResult = MsgBox(PublicVariables.EpCom.MUI.UiText(1266) & vbCrLf & mArticle.Name & " ?", MsgBoxStyle.YesNo, mSelectedScale.Name)

            If msgresult = MsgBoxResult.Yes Then
                PublicVariables.DataStore.DeleteArticle(mArticle, DeleteAlsoIngredients)
                mOk = mArticle.OK

            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "DeleteArticle", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            frmMain.Cursor = System.Windows.Forms.Cursors.Default
            ' The cursor is restored here, so it returns to default after Yes, No or an exception.
            If DeleteArticle <> -1 Then DeleteArticle = 0

        End Try

    End Function
    ''' <summary>
    ''' Loads the customer by CustomerID to show its name, and deletes it only when the user answers
    ''' Yes. The prompt title is the selected scale's name.
    ''' </summary>
    Public Function DeleteCustomer(CustomerID As Long) As Long
        Try
            frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            'Transfer ID to Customer object
            mCustomer.Id = CustomerID

            'Retrieve all informations of the record from the Database 
            PublicVariables.DataStore.GetCustomers(mCustomer)


            Dim msgresult As MsgBoxResult = MsgBox(PublicVariables.EpCom.MUI.UiText(1444) & vbCrLf & mCustomer.Name & " ?", MsgBoxStyle.YesNo, mSelectedScale.Name)

            If msgresult = MsgBoxResult.Yes Then
                PublicVariables.DataStore.DeleteCustomer(mCustomer)
                mOk = mCustomer.OK

            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "DeleteCustomer", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            frmMain.Cursor = System.Windows.Forms.Cursors.Default
            If DeleteCustomer <> -1 Then DeleteCustomer = 0

        End Try

    End Function
    ''' <summary>
    ''' Works on mSelectedLabel. It loads that label, shows its number and name, and deletes it on
    ''' Yes.
    ''' </summary>
    Public Function DeleteLabel(LabelID As Long) As Long
        Try
            frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

            'Retrieve all informations of the record from the Database 
            PublicVariables.DataStore.GetLabel(mSelectedLabel)


			' The label number is appended right after the UI text, and the name follows on the
			' next line.
			Dim msgresult As MsgBoxResult = MsgBox(PublicVariables.EpCom.MUI.UiText(1366) & mSelectedLabel.Number & vbCrLf & mSelectedLabel.Name & " ?", MsgBoxStyle.YesNo, mSelectedScale.Name)

			If msgresult = MsgBoxResult.Yes Then
				PublicVariables.DataStore.DeleteLabel(mSelectedLabel)
				mOk = mSelectedLabel.OK

			End If

		Catch ex As Exception
			mOk = False
			iLog.SaveErrLog("cApplication.vb", "DeleteLabel", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
			Return -1
		Finally

            frmMain.Cursor = System.Windows.Forms.Cursors.Default
            If DeleteLabel <> -1 Then DeleteLabel = 0

		End Try

	End Function
    ''' <summary>
    ''' Deletes the scale with ScaleID after confirmation, and removes its tree node only when the
    ''' store reports OK.
    ''' </summary>
    Public Function DeleteScale(ScaleID As Long) As Long
        Try
            frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' A new object takes the scale to delete, so that the tree's scales keep their own.
            mScale = New cScale
            mScale.Id = ScaleID
            ' A section's common scale is never deleted: the function leaves with the default 0,
            ' without a prompt or any logging.
            If mScale.IsCommonScale Then
                Exit Function
            End If
            mScale.Section.Id = mSelectedSection.Id

            Dim msgresult As MsgBoxResult = MsgBox(PublicVariables.EpCom.MUI.UiText(1267) & vbCrLf & mScale.Name & " ?", MsgBoxStyle.YesNo, mSelectedSection.Name)

            If msgresult = MsgBoxResult.Yes Then
                PublicVariables.DataStore.DeleteScale(mScale)
                mOk = mScale.OK

                If mOk Then
                    ' Tree nodes are found through nested collections keyed by id strings. For
                    ' example, shop 1, section 3 and scale 12 are reached with the keys "1", "3"
                    ' and "12".
                    mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales(mScale.Id.ToString).Node.Remove()
                End If

            End If


        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "DeleteScale", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            frmMain.Cursor = System.Windows.Forms.Cursors.Default
            If DeleteScale <> -1 Then DeleteScale = 0

        End Try

    End Function
    ''' <summary>
    ''' Looks up Label by its number. A label that is not found and has a number above zero is added
    ''' to the selected scale, so numbers of zero or below are never created.
    ''' </summary>
    Public Function FindLabelFromNumber(Label As cLabel) As Long
        Try
            PublicVariables.DataStore.FindLabelFromNumber(Label)

            ' The lookup reports through Label.OK, so OK must be false only when no label with
            ' that number exists.
            If Not Label.OK And Label.Number > 0 Then

                Label.ScaleId = Me.mSelectedScale.Id
                PublicVariables.DataStore.AddLabel(Label)

            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "FindLabelFromNumber", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            ' Only the default cursor is set here, because this function never sets the wait
            ' cursor itself.
            frmMain.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Function

    ''' <summary>
    ''' Deletes a family after two prompts. The first confirms the deletion, and the second answer
    ''' is stored in Settings.DeletePluWithFamily before the store call. The store deletes by
    ''' FamilyID, while the prompt and the tree removal use the selected family.
    ''' </summary>
    Public Function DeleteFamily(FamilyID As Long, DeleteAlsoIngredients As Boolean) As Long
        ' A selected family numbered 0 is never deleted. The check runs before the Try block, so
        ' the function returns 0 without touching the cursor.
        If mSelectedFamily.Number = 0 Then
            Exit Function
        End If
        Try
            frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            ' A new object takes the family to delete, so that the tree's families keep their own.
            mFamily = New cFamily
            mFamily.Id = FamilyID

            Dim msgresult As MsgBoxResult = MsgBox(PublicVariables.EpCom.MUI.UiText(1282) & vbCrLf & mSelectedFamily.Name & " ?", MsgBoxStyle.YesNo, mSelectedScale.Name)
            If msgresult = MsgBoxResult.Yes Then

                ' Yes sets DeletePluWithFamily to True and No sets it to False, so the flag always
                ' holds the answer from this call.
                msgresult = MsgBox("PLU ?", MsgBoxStyle.YesNo, mSelectedScale.Name)
                If msgresult = MsgBoxResult.Yes Then
                    PublicVariables.EpCom.Settings.DeletePluWithFamily = True
                Else
                    PublicVariables.EpCom.Settings.DeletePluWithFamily = False
                End If

                PublicVariables.DataStore.DeleteFamily(mFamily, DeleteAlsoIngredients)
                mOk = mFamily.OK

                If mOk Then
                    ' The node is reached through shop, section, scale and family keys, each made
                    ' from the selected item's Id.
                    mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales(mSelectedScale.Id.ToString).Families(mSelectedFamily.Id.ToString).Node.Remove()
                End If

            End If


        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "DeleteFamily", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            frmMain.Cursor = System.Windows.Forms.Cursors.Default
            If DeleteFamily <> -1 Then DeleteFamily = 0

        End Try

    End Function

    ''' <summary>
    ''' Deletes SectionID after confirmation, with the selected shop's name as the prompt title, and
    ''' removes its node under the selected shop only when the store reports OK.
    ''' </summary>
    Public Function DeleteSection(SectionID As Long) As Long
        Try
            frmMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            'Transfer ID to Section object; a new one, so that the tree's sections keep their own
            mSection = New cSection
            mSection.Id = SectionID

            Dim msgresult As MsgBoxResult = MsgBox(PublicVariables.EpCom.MUI.UiText(1268) & vbCrLf & mSection.Name & " ?", MsgBoxStyle.YesNo, mSelectedShop.Name)

            If msgresult = MsgBoxResult.Yes Then
                PublicVariables.DataStore.DeleteSection(mSection)
                mOk = mSection.OK

                If mOk Then
                    ' The node lookup uses SectionID under the selected shop, so the section must
                    ' belong to mSelectedShop in mShops.
                    mShops(mSelectedShop.Id.ToString).Sections(mSection.Id.ToString).Node.Remove()
                End If

            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "DeleteSection", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally

            frmMain.Cursor = System.Windows.Forms.Cursors.Default
            If DeleteSection <> -1 Then DeleteSection = 0

        End Try

    End Function

End Class
