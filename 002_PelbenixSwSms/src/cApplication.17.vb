' Pastes a previously chosen source object onto a destination by parsing both as tag strings and
' calling the matching DataStore copy routine. The destination string passed in is scanned for
' tags such as "SHO<id>" or "PLU<id>" to get its level and the IDs down to that level. The field
' mSourceObject, which this method only reads, supplies the source kind in its first five
' characters, a copy mode flag and its own IDs. The pair of source kind and destination level then
' picks one DataStore call. Success or failure is shown from DataStore.OK, and the method returns
' 0, or -1 after logging an exception.
Imports Microsoft.Win32

Partial Public Class cApplication

    ''' <summary>
    ''' Returns 0 whenever no exception escapes, even when DataStore reports failure or no branch
    ''' matches; returns -1 and clears mOk only when parsing or a copy call throws.
    ''' </summary>
    Public Function Paste(PasteObject As String) As Long
        Try
            ' Stored in the field before any parsing, so it stays set even when the paste later
            ' fails.
            mDestinationObject = PasteObject
            Dim SObject = ""
            Dim DObject = ""
            Dim SString = ""
            Dim SParameter = ""
            Dim SShopId As Long
            Dim SSectionId As Long
            Dim SScaleId As Long
            Dim SArticleId As Long
            Dim DArticleId As Long
            Dim SFamilyId As Long
            Dim DShopId As Long
            Dim DSectionId As Long
            Dim DScaleId As Long
            Dim DFamilyId As Long
            Dim EndPos As Long = 0
            Dim StartPos As Long = 0

            ' The source must begin with its bracketed kind tag, for example "<SHO>" or "<PLU>",
            ' because the dispatch below compares exactly these five characters.
            SObject = Left(mSourceObject, 5)
            ' Checked from the deepest level upward, because a PLU destination also contains FAM,
            ' SCA, SEC and SHO tags. Only the first match sets DObject. If no marker is found,
            ' DObject stays empty, no case below matches, and the method returns 0 without doing
            ' anything.
            If InStr(mDestinationObject, ">PLU<") <> 0 Then
                DObject = "PLU"
                ' Example: for "SHO<3>SEC<1>SCA<2>PLU<45>", "PLU<" is at 19 and the next ">" is at
                ' 25. Mid then starts at 23 with length 25-19-4 = 2, giving 45. The test above
                ' needs the ">" before "PLU<", which the preceding "SCA<2>" supplies.
                EndPos = InStr(InStr(mDestinationObject, "PLU<"), mDestinationObject, ">")
                DArticleId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "PLU<") + 4, EndPos - InStr(mDestinationObject, "PLU<") - 4))
                ' The family tag is optional under an article. Without "FAM<", InStr returns 0 and
                ' the outer InStr call with start 0 throws, as does a non-numeric value in CLng.
                ' Both cases are caught here and leave the family at 0.
                Try
                    EndPos = InStr(InStr(mDestinationObject, "FAM<"), mDestinationObject, ">")
                    DFamilyId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "FAM<") + 4, EndPos - InStr(mDestinationObject, "FAM<") - 4))
                Catch ex As Exception
                    DFamilyId = 0
                End Try
                ' Scale, section and shop are parsed without a local Try, so a missing or
                ' non-numeric tag throws to the outer handler, and Paste returns -1.
                EndPos = InStr(InStr(mDestinationObject, "SCA<"), mDestinationObject, ">")
                DScaleId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SCA<") + 4, EndPos - InStr(mDestinationObject, "SCA<") - 4))
                EndPos = InStr(InStr(mDestinationObject, "SEC<"), mDestinationObject, ">")
                DSectionId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SEC<") + 4, EndPos - InStr(mDestinationObject, "SEC<") - 4))
                EndPos = InStr(InStr(mDestinationObject, "SHO<"), mDestinationObject, ">")
                DShopId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SHO<") + 4, EndPos - InStr(mDestinationObject, "SHO<") - 4))
            ElseIf InStr(mDestinationObject, ">FAM<") <> 0 Then
                DObject = "FAM"
                EndPos = InStr(InStr(mDestinationObject, "FAM<"), mDestinationObject, ">")
                DFamilyId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "FAM<") + 4, EndPos - InStr(mDestinationObject, "FAM<") - 4))
                EndPos = InStr(InStr(mDestinationObject, "SCA<"), mDestinationObject, ">")
                DScaleId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SCA<") + 4, EndPos - InStr(mDestinationObject, "SCA<") - 4))
                EndPos = InStr(InStr(mDestinationObject, "SEC<"), mDestinationObject, ">")
                DSectionId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SEC<") + 4, EndPos - InStr(mDestinationObject, "SEC<") - 4))
                EndPos = InStr(InStr(mDestinationObject, "SHO<"), mDestinationObject, ">")
                DShopId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SHO<") + 4, EndPos - InStr(mDestinationObject, "SHO<") - 4))
            ElseIf InStr(mDestinationObject, ">SCA<") <> 0 Then
                DObject = "SCA"
                EndPos = InStr(InStr(mDestinationObject, "SCA<"), mDestinationObject, ">")
                DScaleId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SCA<") + 4, EndPos - InStr(mDestinationObject, "SCA<") - 4))
                EndPos = InStr(InStr(mDestinationObject, "SEC<"), mDestinationObject, ">")
                DSectionId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SEC<") + 4, EndPos - InStr(mDestinationObject, "SEC<") - 4))
                EndPos = InStr(InStr(mDestinationObject, "SHO<"), mDestinationObject, ">")
                DShopId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SHO<") + 4, EndPos - InStr(mDestinationObject, "SHO<") - 4))
            ElseIf InStr(mDestinationObject, ">SEC<") <> 0 Then
                DObject = "SEC"
                EndPos = InStr(InStr(mDestinationObject, "SEC<"), mDestinationObject, ">")
                DSectionId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SEC<") + 4, EndPos - InStr(mDestinationObject, "SEC<") - 4))
                EndPos = InStr(InStr(mDestinationObject, "SHO<"), mDestinationObject, ">")
                DShopId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SHO<") + 4, EndPos - InStr(mDestinationObject, "SHO<") - 4))
            ElseIf InStr(mDestinationObject, ">SHO<") <> 0 Then
                DObject = "SHO"
                EndPos = InStr(InStr(mDestinationObject, "SHO<"), mDestinationObject, ">")
                DShopId = CLng(Strings.Mid(mDestinationObject, InStr(mDestinationObject, "SHO<") + 4, EndPos - InStr(mDestinationObject, "SHO<") - 4))
            ElseIf InStr(mDestinationObject, ">SHP") <> 0 Then
                DObject = "SHP"
            End If

            ' These checks run in sequence and each overwrites SString, so the last matching tag
            ' wins. The priority is ITM, then ALL/STR, then OBJ, then SEL.
            If InStr(mSourceObject, "<SEL>") <> 0 Then
                SString = "SEL"
            End If
            If InStr(mSourceObject, "<OBJ>") <> 0 Then
                SString = "OBJ"
            End If
            If InStr(mSourceObject, "<STR>") <> 0 Then
                SString = "STR"
            End If
            ' "<ALL>" is folded into "STR", so both tags switch on CopyHeadings below.
            If InStr(mSourceObject, "<ALL>") <> 0 Then
                SString = "STR"
            End If
            ' SParameter is set only in item mode. As with SString, the last matching tag wins, so
            ' TRE outranks VAT, DSC, LBL, EXP and PRI.
            If InStr(mSourceObject, "<ITM>") <> 0 Then
                SString = "ITM"
                If InStr(mSourceObject, "<PRI>") <> 0 Then
                    SParameter = "PRI"
                End If
                If InStr(mSourceObject, "<EXP>") <> 0 Then
                    SParameter = "EXP"
                End If
                If InStr(mSourceObject, "<LBL>") <> 0 Then
                    SParameter = "LBL"
                End If
                If InStr(mSourceObject, "<DSC>") <> 0 Then
                    SParameter = "DSC"
                End If
                If InStr(mSourceObject, "<VAT>") <> 0 Then
                    SParameter = "VAT"
                End If
                If InStr(mSourceObject, "<TRE>") <> 0 Then
                    SParameter = "TRE"
                End If
            End If


            ' Each destination level accepts only source kinds one level below it. Shop list takes
            ' shop, shop takes section, section takes scale, and scale takes SPL, SIT or SCU
            ' sources. Family takes an article, and an article takes PLU or PLI. Any other pairing
            ' shows UI text 1270 and copies nothing.
            Select Case DObject
                Case "SHP"
                    Select Case SObject
                        Case "<SHO>"
                            ' Source tags are found with a leading ">" and an offset of 5.
                            ' Example: "<SHO>SHO<7>" has ">SHO<" at 5 and the next ">" at 11. Mid
                            ' starts at 10 with length 11-5-5 = 1, giving 7. The kind prefix
                            ' supplies the ">" before the first tag.
                            StartPos = InStr(InStr(mSourceObject, ">SHO<") + 1, mSourceObject, ">")
                            SShopId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SHO<") + 5, StartPos - InStr(mSourceObject, ">SHO<") - 5))
                            ' Headings are copied only in STR mode, which also covers "<ALL>". Any
                            ' other mode copies without them.
                            Dim CopyHeadings As Boolean = False
                            If SString = "STR" Then
                                CopyHeadings = True
                            End If
                            ' Shows a wait cursor while the copy call runs on the UI thread, and
                            ' restores the default cursor once it returns.
                            frmMain.Cursor = Cursors.WaitCursor
                            DataStore.CopyShop(SShopId, DShopId, CopyHeadings)
                            frmMain.Cursor = Cursors.Default
                            ' DataStore reports its result through OK rather than by throwing, so
                            ' the message comes from that flag: 1271 on success, 1272 on failure.
                            If DataStore.OK Then
                                MsgBox(EpCom.MUI.UiText(1271))
                            Else
                                MsgBox(EpCom.MUI.UiText(1272))
                            End If
                        Case Else
                            MsgBox(EpCom.MUI.UiText(1270))
                    End Select
                Case "SHO"
                    Select Case SObject
                        ' The source needs both shop and section tags. The destination section ID
                        ' is still 0 here, because a shop destination parses only the shop.
                        Case "<SEC>"
                            StartPos = InStr(InStr(mSourceObject, ">SHO<") + 1, mSourceObject, ">")
                            SShopId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SHO<") + 5, StartPos - InStr(mSourceObject, ">SHO<") - 5))
                            StartPos = InStr(InStr(mSourceObject, ">SEC<") + 1, mSourceObject, ">")
                            SSectionId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SEC<") + 5, StartPos - InStr(mSourceObject, ">SEC<") - 5))
                            Dim CopyHeadings As Boolean = False
                            If SString = "STR" Then
                                CopyHeadings = True
                            End If
                            frmMain.Cursor = Cursors.WaitCursor
                            DataStore.CopySection(SSectionId, DSectionId, SShopId, DShopId, CopyHeadings)
                            frmMain.Cursor = Cursors.Default
                            If DataStore.OK Then
                                MsgBox(EpCom.MUI.UiText(1271))
                            Else
                                MsgBox(EpCom.MUI.UiText(1272))
                            End If
                        Case Else
                            MsgBox(EpCom.MUI.UiText(1270))
                    End Select
                Case "SEC"
                    Select Case SObject
                        ' A section destination parses only section and shop, so DScaleId is 0
                        ' when passed to CopyScale.
                        Case "<SCA>"
                            StartPos = InStr(InStr(mSourceObject, ">SHO<") + 1, mSourceObject, ">")
                            SShopId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SHO<") + 5, StartPos - InStr(mSourceObject, ">SHO<") - 5))
                            StartPos = InStr(InStr(mSourceObject, ">SEC<") + 1, mSourceObject, ">")
                            SSectionId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SEC<") + 5, StartPos - InStr(mSourceObject, ">SEC<") - 5))
                            StartPos = InStr(InStr(mSourceObject, ">SCA<") + 1, mSourceObject, ">")
                            SScaleId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SCA<") + 5, StartPos - InStr(mSourceObject, ">SCA<") - 5))
                            Dim CopyHeadings As Boolean = False
                            If SString = "STR" Then
                                CopyHeadings = True
                            End If
                            frmMain.Cursor = Cursors.WaitCursor
                            DataStore.CopyScale(SScaleId, DScaleId, SSectionId, DSectionId, SShopId, DShopId, CopyHeadings)
                            frmMain.Cursor = Cursors.Default
                            If DataStore.OK Then
                                MsgBox(EpCom.MUI.UiText(1271))
                            Else
                                MsgBox(EpCom.MUI.UiText(1272))
                            End If
                        Case Else
                            MsgBox(EpCom.MUI.UiText(1270))
                    End Select
                Case "SCA"
                    Select Case SObject
                        ' A scale destination does not parse a family, so DFamilyId is 0. The
                        ' source family is optional: if the tag is absent or not numeric, the
                        ' empty Catch leaves SFamilyId at 0.
                        Case "<SPL>"
                            StartPos = InStr(InStr(mSourceObject, ">SHO<") + 1, mSourceObject, ">")
                            SShopId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SHO<") + 5, StartPos - InStr(mSourceObject, ">SHO<") - 5))
                            StartPos = InStr(InStr(mSourceObject, ">SEC<") + 1, mSourceObject, ">")
                            SSectionId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SEC<") + 5, StartPos - InStr(mSourceObject, ">SEC<") - 5))
                            StartPos = InStr(InStr(mSourceObject, ">SCA<") + 1, mSourceObject, ">")
                            SScaleId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SCA<") + 5, StartPos - InStr(mSourceObject, ">SCA<") - 5))
                            Try
                                StartPos = InStr(InStr(mSourceObject, ">FAM<") + 1, mSourceObject, ">")
                                SFamilyId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">FAM<") + 5, StartPos - InStr(mSourceObject, ">FAM<") - 5))
                            Catch ex As Exception
                            End Try
                            Dim CopyHeadings As Boolean = False
                            If SString = "STR" Then
                                CopyHeadings = True
                            End If
                            frmMain.Cursor = Cursors.WaitCursor
                            DataStore.CopyFamily(SFamilyId, DFamilyId, SScaleId, DScaleId, SSectionId, DSectionId, SShopId, DShopId, CopyHeadings)
                            frmMain.Cursor = Cursors.Default
                            If DataStore.OK Then
                                MsgBox(EpCom.MUI.UiText(1271))
                            Else
                                MsgBox(EpCom.MUI.UiText(1272))
                            End If
                        Case "<SIT>"
                            ' Single items of a scale. The data type is the three characters
                            ' starting four after "DTA", so one separator character is skipped. If
                            ' "DTA" is at 20, characters 24 to 26 are read. Without "DTA", nothing
                            ' is copied and no message appears.
                            Dim DataPos As Long = InStr(mSourceObject, "DTA")
                            Dim SDataType As String
                            If DataPos > 0 Then
                                SDataType = Strings.Mid(mSourceObject, DataPos + 4, 3)
                                StartPos = InStr(InStr(mSourceObject, ">SHO<") + 1, mSourceObject, ">")
                                SShopId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SHO<") + 5, StartPos - InStr(mSourceObject, ">SHO<") - 5))
                                StartPos = InStr(InStr(mSourceObject, ">SEC<") + 1, mSourceObject, ">")
                                SSectionId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SEC<") + 5, StartPos - InStr(mSourceObject, ">SEC<") - 5))
                                StartPos = InStr(InStr(mSourceObject, ">SCA<") + 1, mSourceObject, ">")
                                SScaleId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SCA<") + 5, StartPos - InStr(mSourceObject, ">SCA<") - 5))
                                ' Selects the copy call by data type. None of these branches shows
                                ' the 1271 or 1272 result message.
                                Select Case SDataType
                                    Case "ROT"
                                    Case "PLU"
                                    Case "VAT"
                                        DataStore.CopyVATs(SScaleId, DScaleId)
                                    Case "BAR"
                                        DataStore.CopyBarcodes(SScaleId, DScaleId)
                                    Case "HEL"
                                        DataStore.CopyHeadingsLegends(SScaleId, DScaleId)
                                    Case "OFF"
                                        DataStore.CopyOffers(SScaleId, DScaleId)
                                    Case "KEY"
                                    Case "LAB"
                                        Dim DoUpdate As Boolean = True
                                        ' Asks a Yes/No confirmation, in Slovak, only when copying
                                        ' to a different scale. Copying within the same scale
                                        ' skips the question, and answering No leaves everything
                                        ' unchanged.
                                        If SScaleId <> DScaleId Then
                                            Dim Msg = MsgBox("Pri kopírovaní budú zmenené aj voľné texty. " & vbNewLine & "Pokračovať ?", MsgBoxStyle.YesNo, "Kopírovanie")
                                            If Msg = MsgBoxResult.No Then
                                                DoUpdate = False
                                            End If
                                        End If
                                        If DoUpdate Then
                                            ' CopyLabel receives only the destination scale and
                                            ' the label ID. The source scale is therefore written
                                            ' into the shared mSelectedLabel object first, and
                                            ' that object keeps this value afterwards.
                                            mSelectedLabel.ScaleId = SScaleId
                                            DataStore.CopyLabel(DScaleId, mSelectedLabel.Id)
                                            ' The label list is reloaded only while labels are the
                                            ' type shown in the content view.
                                            If mSelectedType = "LAB" Then
                                                ListLabels(frmMain.lvContent)
                                            End If
                                        End If
                                    Case "CLI"
                                        Dim ClientId As Long = 0
                                        ' The client ID runs from just after "<CLI>" to the end of
                                        ' the string. For a 30-character string with "<CLI>" at
                                        ' 23, DataPos is 28 and the length is 30-28+1 = 3.
                                        DataPos = InStr(mSourceObject, "<CLI>") + 5
                                        ClientId = CLng(Strings.Mid(mSourceObject, DataPos, mSourceObject.Length - DataPos + 1))
                                        DataStore.CopyCustomer(ClientId, SScaleId, DScaleId, SSectionId, DSectionId, SShopId, DShopId)
                                End Select
                            End If
                        ' Copies the customer list of a scale. It passes client ID 0 where the
                        ' single-client case above passes a real ID.
                        Case "<SCU>"
                            StartPos = InStr(InStr(mSourceObject, ">SHO<") + 1, mSourceObject, ">")
                            SShopId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SHO<") + 5, StartPos - InStr(mSourceObject, ">SHO<") - 5))
                            StartPos = InStr(InStr(mSourceObject, ">SEC<") + 1, mSourceObject, ">")
                            SSectionId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SEC<") + 5, StartPos - InStr(mSourceObject, ">SEC<") - 5))
                            StartPos = InStr(InStr(mSourceObject, ">SCA<") + 1, mSourceObject, ">")
                            SScaleId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SCA<") + 5, StartPos - InStr(mSourceObject, ">SCA<") - 5))
                            Dim CopyHeadings As Boolean = False
                            ' SEL mode limits the copy to selected customers, and STR or ALL mode
                            ' adds headings. Because only one mode can win above, both flags are
                            ' never set together.
                            Dim SelectedOnly As Boolean = False
                            If SString = "STR" Then
                                CopyHeadings = True
                            End If
                            If SString = "SEL" Then
                                SelectedOnly = True
                            End If
                            frmMain.Cursor = Cursors.WaitCursor
                            DataStore.CopyCustomers(0, SScaleId, DScaleId, SSectionId, DSectionId, SShopId, DShopId, CopyHeadings, SelectedOnly)
                            frmMain.Cursor = Cursors.Default
                            If DataStore.OK Then
                                MsgBox(EpCom.MUI.UiText(1271))
                            Else
                                MsgBox(EpCom.MUI.UiText(1272))
                            End If
                        Case Else
                            MsgBox(EpCom.MUI.UiText(1270))
                    End Select
                Case "FAM"
                    Select Case SObject
                        ' Source shop, section, scale and article tags are required here, and only
                        ' the family tag is optional. The destination family, scale, section and
                        ' shop all come from the FAM destination parsing.
                        Case "<PLU>"
                            StartPos = InStr(InStr(mSourceObject, ">SHO<") + 1, mSourceObject, ">")
                            SShopId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SHO<") + 5, StartPos - InStr(mSourceObject, ">SHO<") - 5))
                            StartPos = InStr(InStr(mSourceObject, ">SEC<") + 1, mSourceObject, ">")
                            SSectionId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SEC<") + 5, StartPos - InStr(mSourceObject, ">SEC<") - 5))
                            StartPos = InStr(InStr(mSourceObject, ">SCA<") + 1, mSourceObject, ">")
                            SScaleId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">SCA<") + 5, StartPos - InStr(mSourceObject, ">SCA<") - 5))
                            Try
                                StartPos = InStr(InStr(mSourceObject, ">FAM<") + 1, mSourceObject, ">")
                                SFamilyId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">FAM<") + 5, StartPos - InStr(mSourceObject, ">FAM<") - 5))
                            Catch ex As Exception
                            End Try
                            StartPos = InStr(InStr(mSourceObject, ">PLU<") + 1, mSourceObject, ">")
                            SArticleId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">PLU<") + 5, StartPos - InStr(mSourceObject, ">PLU<") - 5))
                            frmMain.Cursor = Cursors.WaitCursor
                            ' SFamilyId is 0 when the source had no usable family tag.
                            DataStore.CopyArticle(SArticleId, SFamilyId, DFamilyId, SScaleId, DScaleId, SSectionId, DSectionId, SShopId, DShopId)
                            frmMain.Cursor = Cursors.Default
                            If DataStore.OK Then
                                MsgBox(EpCom.MUI.UiText(1271))
                            Else
                                MsgBox(EpCom.MUI.UiText(1272))
                            End If

                        Case Else
                            MsgBox(EpCom.MUI.UiText(1270))
                    End Select
                Case "PLU"
                    Select Case SObject
                        Case "<PLU>"
                            ' Item mode copies one attribute from the source article to every
                            ' article selected in lvContent. Without item mode, this branch does
                            ' nothing and shows no message.
                            If SString = "ITM" Then
                                StartPos = InStr(InStr(mSourceObject, ">PLU<") + 1, mSourceObject, ">")
                                SArticleId = CLng(Strings.Mid(mSourceObject, InStr(mSourceObject, ">PLU<") + 5, StartPos - InStr(mSourceObject, ">PLU<") - 5))
                                For Each Lvi As ListViewItem In frmMain.lvContent.SelectedItems
                                    ' The list item's Tag must hold a numeric article ID.
                                    ' DArticleId from the destination string is overwritten here,
                                    ' so the selection, not the paste target, decides which
                                    ' articles change.
                                    DArticleId = CLng(Lvi.Tag)
                                    ' Skips the source article so it is never copied onto itself
                                    ' when it is among the selected items.
                                    If DArticleId <> SArticleId Then
                                        ' If no attribute tag was present, SParameter is empty and
                                        ' no case runs, so the loop changes nothing.
                                        Select Case SParameter
                                            Case "PRI"
                                                DataStore.CopyArticlesPrice(SArticleId, DArticleId)
                                            Case "EXP"
                                                DataStore.CopyArticlesExpiration(SArticleId, DArticleId)
                                            Case "LBL"
                                                DataStore.CopyArticlesLabel(SArticleId, DArticleId)
                                            Case "DSC"
                                                DataStore.CopyArticlesDescription(SArticleId, DArticleId)
                                            Case "VAT"
                                                DataStore.CopyArticlesVAT(SArticleId, DArticleId)
                                            Case "TRE"
                                                DataStore.CopyArticlesTare(SArticleId, DArticleId)
                                        End Select
                                    End If
                                Next
                            End If
                        Case "<PLI>"
                        Case Else
                            MsgBox(EpCom.MUI.UiText(1270))
                    End Select
            End Select

            ' mOk only means that no exception occurred. Whether the copy itself succeeded is
            ' reported through DataStore.OK and the message above.
            mOk = True
            Paste = 0
        Catch ex As System.Exception
            mOk = False
            ' Logs the exception's source and message together with the machine and user names.
            ' The two "0" arguments are fixed values for this call.
            iLog.SaveErrLog("cApplication.vb", "Paste", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            ex = Nothing
            Paste = -1
        End Try
    End Function


End Class
