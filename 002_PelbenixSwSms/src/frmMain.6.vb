' These are the main form's handlers for the content list, the navigator tree, the toolbar and the
' context-menu items. Each handler branches on the type code in
' PublicVariables.EpCom.SelectedType. Selecting a list row copies that row's Tag into the matching
' selected object on EpCom, which the edit and delete calls then use. Each delete passes a Tag or
' stored Id to EpCom or DataStore and then refills lvContent with the matching List method, so the
' list shows the store after the change. Deletes of several rows show a crstatus progress window
' owned by this form; the error handlers find that window again through OwnedForms.
Option Strict Off
Option Explicit On

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every selection change. It enables Edit and Delete and stores the row's Id only when
    ''' exactly one row is selected. With none or several rows selected, both buttons are disabled.
    ''' </summary>
    Private Sub lvContent_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvContent.SelectedIndexChanged

        '            zmeni tlacidla podla vyberu v zozname

        If lvContent.SelectedItems.Count = 1 Then
            tsBtnEdit.Enabled = True
            tsBtnDelete.Enabled = True
            Select Case PublicVariables.EpCom.SelectedType
                Case "SHP"

                Case "SHO"

                Case "SEC"

                Case "SCA"

                Case "FAM"

                Case "BAR"
                    ' The row Tag holds the record Id. For BAR, VAT, HEL, OFF and CLI it is stored
                    ' on the matching collection of EpCom.SelectedScale, not on a separate
                    ' selected object.
                    If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.SelectedScale.Barcodes.Id = lvContent.SelectedItems.Item(0).Tag

                Case "VAT"
                    If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.SelectedScale.VATs.Id = lvContent.SelectedItems.Item(0).Tag

                Case "HEL"
                    If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.SelectedScale.HeadingsLegends.Id = lvContent.SelectedItems.Item(0).Tag

                Case "OFF"
                    If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.SelectedScale.Offers.Id = lvContent.SelectedItems.Item(0).Tag

                Case "CLI"
                    If lvContent.SelectedItems.Count > 0 Then PublicVariables.EpCom.SelectedScale.Customers.Id = lvContent.SelectedItems.Item(0).Tag

                Case "PLU", "PLUC"
                    ' The Id is assigned before ReadArticle is called, and the label preview is
                    ' refreshed after that, but only while EpCom.LabelEditing is True.
                    PublicVariables.EpCom.SelectedArticle.Id = lvContent.SelectedItems.Item(0).Tag
                    PublicVariables.EpCom.ReadArticle()
                    If lvContent.SelectedItems.Count > 0 And PublicVariables.EpCom.LabelEditing = True Then PublicVariables.EpCom.DisplayArticleOnLabel()

                Case "LAB"
                    ' For LAB only the Id is stored. Nothing is read or displayed here.
                    PublicVariables.EpCom.SelectedLabel.Id = lvContent.SelectedItems.Item(0).Tag
                Case "TRA"

            End Select

        Else
            ' This branch covers both zero rows and several rows, so the toolbar buttons work on
            ' single rows only.
            tsBtnEdit.Enabled = False
            tsBtnDelete.Enabled = False
        End If

    End Sub

    Private Sub tsBtnCreateDemoShop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsBtnCreateDemoShop.Click
        ' The wait cursor is reset only after CreateDemoShop returns. The list is not refilled
        ' afterwards.
        Me.Cursor = Cursors.WaitCursor
        PublicVariables.EpCom.CreateDemoShop()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tvNavigator_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tvNavigator.MouseUp

        Dim tnTest As TreeNode
        ' Only a right click changes the selection. A left click is left to the TreeView's own
        ' handling.
        If e.Button = MouseButtons.Right Then
            tnTest = tvNavigator.GetNodeAt(e.X, e.Y)

            ' GetNodeAt returns Nothing over empty space below the nodes. In that case the
            ' previous node stays selected.
            If Not tnTest Is Nothing Then
                tvNavigator.SelectedNode = tnTest

            Else

            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes articles in one of three modes. DeleteAll=True removes every row in lvContent after
    ''' confirmation. Otherwise several selected rows are removed after confirmation, and a single
    ''' row is removed without a prompt. After each mode the list is reloaded for
    ''' EpCom.SelectedFamily.
    ''' </summary>
    Private Sub DeletePLU(Optional ByVal DeleteAll As Boolean = False)
        Try

            If DeleteAll = True Then
                '                ak chcem vymazat vsetky plu
                If MsgBox("Naozaj chcete vymazať v3etky položky v DB ?", MsgBoxStyle.OkCancel, "Mazanie poloziek") = MsgBoxResult.Ok Then

                    Me.Cursor = Cursors.WaitCursor

                    ' cr is local to this Try block. Setting Owner to Me lets the Catch block find
                    ' and close it through OwnedForms.
                    Dim cr As New crstatus
                    cr.Owner = Me

                    Dim i As Integer = 0
                    Me.Cursor = Cursors.WaitCursor
                    cr.Show()

                    For Each lvItemToDelete As ListViewItem In lvContent.Items
                        i = i + 1
                        ' The percentage is floored before conversion. For example, with i=3 of 8
                        ' rows, 300/8 is 37.5, Int gives 37 and CInt keeps 37, whereas CInt alone
                        ' would round to 38. The last row always gives 100.
                        cr.SetProgressValue("Mazanie ", CInt(Int(((i * 100) / (lvContent.Items.Count)))), i, lvContent.Items.Count)


                        Dim ArticleToDelete As New cArticle
                        ' The row is read by position i-1, which matches the For Each position.
                        ' This holds because nothing is removed from lvContent inside the loop;
                        ' the list is refilled only after the loop ends.
                        ArticleToDelete.Id = lvContent.Items(i - 1).Tag
                        ' Every article gets the currently selected family and scale Ids, not
                        ' values read from its own row.
                        ArticleToDelete.Family.Id = PublicVariables.EpCom.SelectedFamily.Id
                        ArticleToDelete.Scale.Id = PublicVariables.EpCom.SelectedScale.Id

                        ' Each row goes straight to DataStore.DeleteArticle, with no per-row list
                        ' refresh. The single-row path further down uses EpCom.DeleteArticle
                        ' instead.
                        PublicVariables.DataStore.DeleteArticle(ArticleToDelete, False)
                    Next
                    cr.Close()


                    ' The list is reloaded once, after all rows are deleted, so the rows the loop
                    ' indexed stay in place until then.
                    PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)

                    Me.Cursor = Cursors.Default

                End If
            Else
                '                ak je to bez vymazania vsetkeho
                If lvContent.SelectedItems.Count > 1 Then
                    '                    ak je oznaceny rozah
                    If MsgBox("Naozaj chcete vymazať označené položky (" & lvContent.SelectedItems.Count.ToString & ") v DB ?", MsgBoxStyle.OkCancel, "Mazanie poloziek") = MsgBoxResult.Ok Then

                        Me.Cursor = Cursors.WaitCursor

                        Dim cr As New crstatus
                        cr.Owner = Me

                        Dim i As Integer = 0
                        Me.Cursor = Cursors.WaitCursor
                        cr.Show()

                        For Each lvItemToDelete As ListViewItem In lvContent.SelectedItems
                            i = i + 1
                            cr.SetProgressValue("Mazanie ", CInt(Int(((i * 100) / (lvContent.SelectedItems.Count)))), i, lvContent.SelectedItems.Count)


                            Dim ArticleToDelete As New cArticle
                            ' Same indexing as the loop above, but over SelectedItems. The
                            ' selection is not changed during the loop, so position i-1 keeps
                            ' matching the current row.
                            ArticleToDelete.Id = lvContent.SelectedItems(i - 1).Tag
                            ArticleToDelete.Family.Id = PublicVariables.EpCom.SelectedFamily.Id
                            ArticleToDelete.Scale.Id = PublicVariables.EpCom.SelectedScale.Id

                            PublicVariables.DataStore.DeleteArticle(ArticleToDelete, False)
                        Next
                        cr.Close()


                        PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)

                        Me.Cursor = Cursors.Default
                    End If

                Else
                    '                        ak je zmazana len jedna polozka


                    PublicVariables.EpCom.DeleteArticle(lvContent.SelectedItems.Item(0).Tag, False)
                    ' Reached with exactly one row selected, because tsBtnDelete_Click exits early
                    ' when none is selected. The row is deleted without a confirmation prompt.
                    PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)


                End If
            End If
        Catch ex As Exception
            ' An exception stops the deletion partway. Records already deleted stay deleted. The
            ' progress window is closed, the error is shown and the list is reloaded.
            For Each frmOwned As Form In Me.OwnedForms
                ' Any progress window still open from the failed loop is closed here. The cursor
                ' is reset before the message box is shown.
                If TypeOf frmOwned Is crstatus Then frmOwned.Close()
            Next
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Mazanie poloziek")
            PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)
        End Try


    End Sub

    ''' <summary>
    ''' Deletes the selected list item, as the list's own Delete does: the button is enabled only
    ''' while one item is selected.
    ''' </summary>
    Private Sub tsBtnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsBtnDelete.Click

        ' A list filled anew keeps the button enabled with no item selected.
        If lvContent.SelectedItems.Count = 0 Then Exit Sub
        ' SHP, FAM and BAR have no delete action. For SHO, SEC, SCA and CLI only the first
        ' selected row is deleted, and the matching list is then reloaded.
        Select Case PublicVariables.EpCom.SelectedType
            Case "SHP"

            Case "SHO"
                ' Only the SHO delete shows a wait cursor.
                Me.Cursor = Cursors.WaitCursor
                PublicVariables.EpCom.DeleteShop(lvContent.SelectedItems.Item(0).Tag)
                PublicVariables.EpCom.ListShops(lvContent)
                Me.Cursor = Cursors.Default

            Case "SEC"
                PublicVariables.EpCom.DeleteSection(lvContent.SelectedItems.Item(0).Tag)
                PublicVariables.EpCom.ListSections(lvContent)

            Case "SCA"
                PublicVariables.EpCom.DeleteScale(lvContent.SelectedItems.Item(0).Tag)
                PublicVariables.EpCom.ListScales(lvContent)

            Case "FAM"

            Case "BAR"

            Case "LAB"
                '                vymazanie oznacenej polozky alebo oznacenych poloziek
                Try
                    '                ak je vybrane
                    If lvContent.SelectedItems.Count > 1 Then
                        '                    ak je oznaceny rozah
                        If MsgBox("Naozaj chcete vymazať označené položky (" & lvContent.SelectedItems.Count.ToString & ") v DB ?", MsgBoxStyle.OkCancel, "Mazanie poloziek") = MsgBoxResult.Ok Then

                            Me.Cursor = Cursors.WaitCursor

                            Dim cr As New crstatus
                            cr.Owner = Me

                            Dim i As Integer = 0
                            Me.Cursor = Cursors.WaitCursor
                            cr.Show()

                            For Each lvItemToDelete As ListViewItem In lvContent.SelectedItems
                                i = i + 1
                                cr.SetProgressValue("Mazanie ", CInt(Int(((i * 100) / (lvContent.SelectedItems.Count)))), i, lvContent.SelectedItems.Count)


                                ' Labels are deleted by Id alone, with no family or scale set,
                                ' unlike articles in DeletePLU.
                                Dim LabelToDelete As New cLabel
                                LabelToDelete.Id = lvContent.SelectedItems(i - 1).Tag


                                PublicVariables.DataStore.DeleteLabel(LabelToDelete)
                            Next
                            cr.Close()


                            ' Reloaded once after the loop, so the positions in SelectedItems stay
                            ' valid while the loop runs.
                            PublicVariables.EpCom.ListLabels(lvContent)

                            Me.Cursor = Cursors.Default
                        End If

                    Else
                        '                        ak je zmazana len jedna polozka


                        PublicVariables.EpCom.DeleteLabel(lvContent.SelectedItems.Item(0).Tag)
                        PublicVariables.EpCom.ListLabels(lvContent)


                    End If
                Catch ex As Exception
                    ' As in DeletePLU: a failure partway through leaves earlier labels deleted.
                    ' The progress window is closed and the label list is reloaded so it shows
                    ' what remains.
                    For Each frmOwned As Form In Me.OwnedForms
                        If TypeOf frmOwned Is crstatus Then frmOwned.Close()
                    Next
                    Me.Cursor = Cursors.Default
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Mazanie poloziek")
                    PublicVariables.EpCom.ListLabels(lvContent)
                End Try

            Case "CLI"
                PublicVariables.EpCom.DeleteCustomer(lvContent.SelectedItems.Item(0).Tag)
                PublicVariables.EpCom.ListCustomers(lvContent)

            Case "PLU", "PLUC"
                ' DeleteAll=False, so only the selected rows are deleted, never the whole list.
                DeletePLU(False)

        End Select

    End Sub

    Private Sub cmsiSectionDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmsiSectionDelete.Click
        ' The context-menu deletes act on the Id stored on EpCom's selected section, scale or
        ' shop, not on a row in lvContent.
        PublicVariables.EpCom.DeleteSection(PublicVariables.EpCom.SelectedSection.Id)
        PublicVariables.EpCom.ListSections(lvContent)

    End Sub

    Private Sub cmsiScaleDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmsiScaleDelete.Click
        PublicVariables.EpCom.DeleteScale(PublicVariables.EpCom.SelectedScale.Id)
        PublicVariables.EpCom.ListScales(lvContent)
    End Sub

    Private Sub cmsiShopDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmsiShopDelete.Click
        Me.Cursor = Cursors.WaitCursor
        PublicVariables.EpCom.DeleteShop(PublicVariables.EpCom.SelectedShop.Id)
        PublicVariables.EpCom.ListShops(lvContent)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tsmiListViewDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewDelete.Click

        ' This context-menu delete works only on the first selected row and never asks for
        ' confirmation, even when several rows are selected.
        If lvContent.SelectedItems.Count > 0 Then


            Select Case PublicVariables.EpCom.SelectedType
                Case "SHO"
                    Me.Cursor = Cursors.WaitCursor
                    PublicVariables.EpCom.DeleteShop(lvContent.SelectedItems.Item(0).Tag)
                    PublicVariables.EpCom.ListShops(lvContent)
                    Me.Cursor = Cursors.Default

                Case "SEC"
                    PublicVariables.EpCom.DeleteSection(lvContent.SelectedItems.Item(0).Tag)
                    PublicVariables.EpCom.ListSections(lvContent)

                Case "SCA"
                    PublicVariables.EpCom.DeleteScale(lvContent.SelectedItems.Item(0).Tag)
                    PublicVariables.EpCom.ListScales(lvContent)

                Case "FAM"

                Case "LAB"
                    PublicVariables.EpCom.DeleteLabel(lvContent.SelectedItems.Item(0).Tag)
                    PublicVariables.EpCom.ListLabels(lvContent)

                Case "CLI"
                    PublicVariables.EpCom.DeleteCustomer(lvContent.SelectedItems.Item(0).Tag)
                    PublicVariables.EpCom.ListCustomers(lvContent)

                Case "PLU", "PLUC"
                    Me.Cursor = Cursors.WaitCursor
                    ' Unlike DeletePLU, this path has no error handler. The wait cursor is reset
                    ' only if the delete and the reload both return.
                    PublicVariables.EpCom.DeleteArticle(lvContent.SelectedItems.Item(0).Tag, False)
                    PublicVariables.EpCom.ListArticles_Family(lvContent, PublicVariables.EpCom.SelectedFamily.Id)
                    Me.Cursor = Cursors.Default

            End Select
        End If

    End Sub

    Private Sub tsmiListViewDeleteInScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiListViewDeleteInScale.Click
        If lvContent.SelectedItems.Count > 0 Then


            Select Case PublicVariables.EpCom.SelectedType
                Case "SHO"

                Case "SEC"

                Case "SCA"

                Case "FAM"

                Case "LAB"

                Case "CLI"

                Case "PLU"
                    ' Only the PLU code acts here. PLUC rows do nothing, although the other delete
                    ' handlers treat PLU and PLUC the same way.
                    PublicVariables.EpCom.DeleteArticleInEuroScale(lvContent.SelectedItems.Item(0).Tag)

            End Select
        End If

    End Sub

    Private Sub tsBtnEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsBtnEdit.Click
        ' As in the list's own Edit: the SCA, SEC, SHO and FAM branches need a selected item.
        If lvContent.SelectedItems.Count > 0 Then Edit(False)
    End Sub

    Private Sub cmsiScaleEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmsiScaleEdit.Click
        ' None of these edit handlers refills lvContent after the update.
        PublicVariables.EpCom.UpdateScale()
    End Sub

    Private Sub cmsiSectionEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmsiSectionEdit.Click
        PublicVariables.EpCom.UpdateSection()
    End Sub

    Private Sub cmsiShopEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmsiShopEdit.Click
        PublicVariables.EpCom.UpdateShop()
    End Sub

    Private Sub cmsiScaleItemEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmsiScaleItemEdit.Click
        ' Calls the same Edit(False) as tsBtnEdit_Click.
        Edit(False)


    End Sub

End Class
