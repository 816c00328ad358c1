' Computes and displays how much of the selected Dallaza scale's product and ingredient-line
' memory is used, and builds a text preview of the scale's print format from its text blocks. The
' All and Selected radio buttons rerun DoDallazaScaleMemoryStatus for the chosen PLU set. That
' method fills the progress bars, labels and the list of oversized articles, whose rows call Edit
' on double-click. Text block handlers share one refresh sequence: change the scale's block list,
' relink it in PublicVariables.DataStore, relist the blocks, then reallocate them. Content changes
' save the single block and rebuild the preview. Everything works on EpCom.SelectedScale, and the
' radio handlers do nothing while the form's Initializing flag is set.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.ListBox
Imports Ini
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.OleDb
Imports System.Data
Imports CuteComponents
Imports System.Security.Cryptography

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "DALLAZA SCALE EVENTHANDLER"


#End Region

    ''' <summary>
    ''' Computes how much of the selected scale's product and ingredient-line memory is used, then
    ''' fills the progress bars, labels and the list of articles whose long text is too big. With
    ''' Dallaza text blocks defined, lines are counted from each article's Ingredients list after EpCom
    ''' allocates them. Otherwise the figures come from the data store's memory status.
    ''' </summary>
    Public Sub DoDallazaScaleMemoryStatus(Optional ByVal PLUsToSend As cApplication.PluToSend = cApplication.PluToSend.All, Optional ByVal NotifyUI As Boolean = False)

        ' NotifyUI is forced to True here, so the bars and labels are refreshed on every call
        ' whatever the caller passed.
        NotifyUI = True

        ' Both branches fill the same controls and list. Only the data-store branch below also
        ' sets the scale's Error_MaxProductsReached or Error_MaxIngredientsReached flags and
        ' starts or stops the allocation alert.
        If EpCom.SelectedScale.TextBlocks_Dallaza.Count > 0 Then

            ' The allocation must run first because the loop below reads each article's
            ' Ingredients.List and Error_LongTextOversize.
            EpCom.DoMemoryAlocation_Ingredients(PLUsToSend)

            Dim TotalProducts As Integer = EpCom.SelectedScale.Articles.Count
            Dim TotalIngredientsLines As Integer = 0
            Dim IngredientsPerPlu As Integer = 0
            Dim TextOverMax As Integer = 0
            Dim TextOver As Integer = 0

            Dim ArticlesOcuppied As Integer = 0
            Dim IngredientsOcuppied As Integer = 0

            If TotalProducts > 0 Then

                ' One pass collects three figures: the largest single article's line count, the
                ' total of all lines, and how many articles carry the oversize flag.
                For Each Article As cArticle In EpCom.SelectedScale.Articles
                    If TextOverMax < Article.Ingredients.List.Count Then
                        TextOverMax = Article.Ingredients.List.Count
                    End If
                    TotalIngredientsLines += Article.Ingredients.List.Count
                    If Article.Error_LongTextOversize Then
                        TextOver += 1
                    End If
                Next

                Dim longText As Integer = 0
                TotalIngredientsLines = TotalIngredientsLines + longText

                ' A negative IngredientsPerPLUCount falls back to MAXIngredientsPerPLUCount. The
                ' result is a count times a text length: 10 per PLU with MaxTextLength_DallazaArgeo
                ' 40 gives 400.
                If EpCom.SelectedScale.IngredientsPerPLUCount < 0 Then
                    IngredientsPerPlu = EpCom.SelectedScale.MAXIngredientsPerPLUCount * EpCom.SelectedScale.MaxTextLength_DallazaArgeo
                Else
                    IngredientsPerPlu = EpCom.SelectedScale.IngredientsPerPLUCount * EpCom.SelectedScale.MaxTextLength_DallazaArgeo
                End If

            End If


            ' A negative ProductsCount falls back to MAXProductsCount. The same fallback is
            ' repeated for the PLU bar's Maximum and its label below.
            Dim TotalProductsAllowed As Integer = 0
            If EpCom.SelectedScale.ProductsCount < 0 Then
                TotalProductsAllowed = EpCom.SelectedScale.MAXProductsCount
            Else
                TotalProductsAllowed = EpCom.SelectedScale.ProductsCount
            End If
            ' Despite the name, this is what remains free: 500 allowed with 120 products gives
            ' 380, shown as "[380]".
            ArticlesOcuppied = TotalProductsAllowed - TotalProducts
            ' Also a remainder, and it goes negative when the lines exceed the limit: 2000 - 2150
            ' shows "[-150]".
            IngredientsOcuppied = EpCom.SelectedScale.MAXIngredientsCount - TotalIngredientsLines

            If NotifyUI Then
                ' ProgressBar throws when Value falls outside its Maximum, for example when there
                ' are more lines than MAXIngredientsCount. The empty Catch swallows that, so the
                ' labels below are still written.
                Try
                    If EpCom.SelectedScale.ProductsCount < 0 Then
                        prgbPLUs.Maximum = EpCom.SelectedScale.MAXProductsCount.ToString
                    Else
                        prgbPLUs.Maximum = EpCom.SelectedScale.ProductsCount
                    End If
                    prgbIngredients.Maximum = EpCom.SelectedScale.MAXIngredientsCount
                    prgbPLUs.Value = TotalProducts
                    prgbIngredients.Value = TotalIngredientsLines
                Catch ex As Exception

                End Try

                If EpCom.SelectedScale.ProductsCount < 0 Then
                    lblDallazaMaxArticlesAvailable.Text = TotalProducts.ToString & " / " & EpCom.SelectedScale.MAXProductsCount.ToString
                Else
                    lblDallazaMaxArticlesAvailable.Text = TotalProducts.ToString & " / " & EpCom.SelectedScale.ProductsCount.ToString
                End If

                lblDallazaMaxIngredientsAvailable.Text = TotalIngredientsLines.ToString & " / " & EpCom.SelectedScale.MAXIngredientsCount.ToString
                lblDallazaActualArticlesOcupied.Text = "[" & ArticlesOcuppied.ToString & "]"
                lblDallazaActualIngredientsOcupied.Text = "[" & IngredientsOcuppied.ToString & "]"
                lblDallazaActualTextOver.Text = TextOver.ToString
            End If

            ' The list is rebuilt from scratch on each call. Layout is suspended so adding many
            ' rows does not repaint after each one.
            lvArticlesOver.SuspendLayout()
            lvArticlesOver.Clear()
            lvArticlesOver.Columns.Clear()

            lvArticlesOver.View = View.Details
            lvArticlesOver.LabelEdit = False
            lvArticlesOver.AllowColumnReorder = True
            lvArticlesOver.CheckBoxes = False
            lvArticlesOver.FullRowSelect = True
            lvArticlesOver.GridLines = False
            lvArticlesOver.HideSelection = False
            lvArticlesOver.MultiSelect = False

            lvArticlesOver.Columns.Add("ID", 40)
            lvArticlesOver.Columns.Add(EpCom.MUI.UiText(EpCom.MUI.Tokens.MenuArticles_ClmnFullDescription), 150)


            ' Only articles whose Error_LongTextOversize flag is set get a row. With none, the
            ' list shows just its two headers.
            For Each tmp_a As cArticle In EpCom.SelectedScale.Articles
                If tmp_a.Error_LongTextOversize Then
                    Dim tmp_Item As ListViewItem
                    tmp_Item = lvArticlesOver.Items.Add(tmp_a.Id.ToString)   'Create new item with ArticleID
                    tmp_Item.SubItems.Add(Trim(tmp_a.Name))     'Add Article Name to item
                    tmp_Item.Tag = tmp_a.Id     'Store cArticle.Id in new item .Tag
                End If
            Next
            lvArticlesOver.ResumeLayout()

        Else

            ' Both calls fill the scale's memory status and PLU data for the chosen set, All or
            ' Selected. They must run before the counts below read DallazaMemoryStatus.
            PublicVariables.DataStore.GetDallazaScaleMemoryStatus(EpCom.SelectedScale, PLUsToSend)
            ' Both calls run on the same selected scale and PLU set, so the memory status and the
            ' article texts counted below describe the same PLUs.
            PublicVariables.DataStore.GetAllScalesPLUs(EpCom.SelectedScale, PLUsToSend)


            Dim TotalProducts As Integer = EpCom.SelectedScale.DallazaMemoryStatus.ArticleMemoryStatuses.Count
            Dim TotalIngredientsLines As Integer = 0
            Dim IngredientsPerPlu As Integer = 0
            Dim TextOverMax As Integer = 0
            Dim TextOver As Integer = 0

            Dim ArticlesOcuppied As Integer = 0
            Dim IngredientsOcuppied As Integer = 0

            ' This guard also protects the Max call, which would throw on an empty sequence.
            If TotalProducts > 0 Then

                ' TextOverMax is the largest per-article line need. It is only tested in the
                ' FixedProducts and FixedIngredients cases at the end.
                TextOverMax = EpCom.SelectedScale.DallazaMemoryStatus.ArticleMemoryStatuses.Max(Function(x) x.IngredientsLinesNeeded)
                ' Long-text articles take their line counts from the data store's per-article
                ' status.
                Dim LongTexts As List(Of DallazaArticleMemoryStatus) = EpCom.SelectedScale.DallazaMemoryStatus.ArticleMemoryStatuses.Where(Function(x) x.Use_LongText = True).ToList

                ' Example: two long-text statuses needing 6 and 4 lines add 10 to the total.
                TotalIngredientsLines = TotalIngredientsLines + LongTexts.Sum(Function(x) x.IngredientsLinesNeeded)

                Dim TotalIngredientsLines_Old As Integer = 0

                '' Calculando las líneas de los no-longText!!! OJO - ARGEO INGRESADOS POR ARTICULO SOLAMENTE!!!!
                For Each _art As cArticle In EpCom.SelectedScale.Articles
                    If Not _art.UseLongText Then
                        If Trim(_art.Texts(1)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(2)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(3)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(4)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(5)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(6)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(7)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(8)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(9)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(10)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(11)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(12)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(13)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(14)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(15)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(16)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(17)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(18)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(19)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(20)).Length > 0 Then TotalIngredientsLines_Old += 1

                        If Trim(_art.Texts(21)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(22)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(23)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(24)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(25)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(26)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(27)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(28)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(29)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(30)).Length > 0 Then TotalIngredientsLines_Old += 1

                        If Trim(_art.Texts(31)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(32)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(33)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(34)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(35)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(36)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(37)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(38)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(39)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(40)).Length > 0 Then TotalIngredientsLines_Old += 1

                        If Trim(_art.Texts(41)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(42)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(43)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(44)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(45)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(46)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(47)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(48)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(49)).Length > 0 Then TotalIngredientsLines_Old += 1
                        If Trim(_art.Texts(50)).Length > 0 Then TotalIngredientsLines_Old += 1
                    End If
                Next

                ' Continuing the example above, 10 long-text lines plus one plain article with 3
                ' non-blank texts gives 13.
                TotalIngredientsLines = TotalIngredientsLines + TotalIngredientsLines_Old   ' Suma de Long Texts con métodos viejos.

                ' Unlike the text-block branch, the limit here is a plain line count, not
                ' multiplied by a text length. A negative value falls back to
                ' MAXIngredientsPerPLUCount.
                If EpCom.SelectedScale.IngredientsPerPLUCount < 0 Then
                    IngredientsPerPlu = EpCom.SelectedScale.MAXIngredientsPerPLUCount
                Else
                    IngredientsPerPlu = EpCom.SelectedScale.IngredientsPerPLUCount
                End If

                ' Counts articles that need more lines than IngredientsPerPlu; this figure is
                ' shown as the text-over total, and those articles are listed as oversized.
                For Each ArticleStatus As DallazaArticleMemoryStatus In EpCom.SelectedScale.DallazaMemoryStatus.ArticleMemoryStatuses
                    ArticleStatus.Error_LongTextOversize = ArticleStatus.IngredientsLinesNeeded > IngredientsPerPlu
                Next
                TextOver = EpCom.SelectedScale.DallazaMemoryStatus.ArticleMemoryStatuses.Where(Function(x) x.IngredientsLinesNeeded > IngredientsPerPlu).ToList.Count
            End If


            ' The same fallback and remainder arithmetic as in the text-block branch. The
            ' remainders can be negative.
            Dim TotalProductsAllowed As Integer = 0
            If EpCom.SelectedScale.ProductsCount < 0 Then
                TotalProductsAllowed = EpCom.SelectedScale.MAXProductsCount
            Else
                TotalProductsAllowed = EpCom.SelectedScale.ProductsCount
            End If
            ArticlesOcuppied = TotalProductsAllowed - TotalProducts
            IngredientsOcuppied = EpCom.SelectedScale.MAXIngredientsCount - TotalIngredientsLines

            If NotifyUI Then
                ' The empty Catch keeps an out-of-range progress value from stopping the label
                ' updates.
                Try
                    If EpCom.SelectedScale.ProductsCount < 0 Then
                        prgbPLUs.Maximum = EpCom.SelectedScale.MAXProductsCount.ToString
                    Else
                        prgbPLUs.Maximum = EpCom.SelectedScale.ProductsCount
                    End If
                    prgbIngredients.Maximum = EpCom.SelectedScale.MAXIngredientsCount
                    prgbPLUs.Value = TotalProducts
                    prgbIngredients.Value = TotalIngredientsLines
                Catch ex As Exception

                End Try

                If EpCom.SelectedScale.ProductsCount < 0 Then
                    lblDallazaMaxArticlesAvailable.Text = TotalProducts.ToString & " / " & EpCom.SelectedScale.MAXProductsCount.ToString
                Else
                    lblDallazaMaxArticlesAvailable.Text = TotalProducts.ToString & " / " & EpCom.SelectedScale.ProductsCount.ToString
                End If

                lblDallazaMaxIngredientsAvailable.Text = TotalIngredientsLines.ToString & " / " & EpCom.SelectedScale.MAXIngredientsCount.ToString
                lblDallazaActualArticlesOcupied.Text = "[" & ArticlesOcuppied.ToString & "]"
                lblDallazaActualIngredientsOcupied.Text = "[" & IngredientsOcuppied.ToString & "]"
                lblDallazaActualTextOver.Text = TextOver.ToString
            End If

            lvArticlesOver.SuspendLayout()
            lvArticlesOver.Clear()
            lvArticlesOver.Columns.Clear()

            lvArticlesOver.View = View.Details
            lvArticlesOver.LabelEdit = False
            lvArticlesOver.AllowColumnReorder = True
            lvArticlesOver.CheckBoxes = False
            lvArticlesOver.FullRowSelect = True
            lvArticlesOver.GridLines = False
            lvArticlesOver.HideSelection = False
            lvArticlesOver.MultiSelect = False

            lvArticlesOver.Columns.Add("ID", 40)
            lvArticlesOver.Columns.Add(EpCom.MUI.UiText(EpCom.MUI.Tokens.MenuArticles_ClmnFullDescription), 150)

            ' Rows come from the statuses flagged in the loop above, so this list matches the
            ' TextOver count. If there are no statuses, only the headers remain.
            For Each tmp_a As DallazaArticleMemoryStatus In EpCom.SelectedScale.DallazaMemoryStatus.ArticleMemoryStatuses.Where(Function(x) x.Error_LongTextOversize = True).ToList
                Dim tmp_Item As ListViewItem
                tmp_Item = lvArticlesOver.Items.Add(tmp_a.Id.ToString)   'Create new item with ArticleID
                tmp_Item.SubItems.Add(Trim(tmp_a.Name))     'Add Article Name to item
                tmp_Item.Tag = tmp_a.Id     'Store cArticle.Id in new item .Tag
            Next
            lvArticlesOver.ResumeLayout()

            ' Each memory mode tests a different limit. ProductsOnly compares the product count
            ' with the allowed products. FixedProducts and FixedIngredients compare the largest
            ' single article's lines with IngredientsPerPLUCount. Dynamic compares the total lines
            ' with MAXIngredientsCount.
            Select Case EpCom.SelectedScale.MemoryMode
                Case DallazaScale.MemoryAllocationModes.ProductsOnly
                    ' Example: 510 products with 500 allowed sets the flag and starts the alert,
                    ' and 500 clears it, since the test is strictly greater.
                    If TotalProducts > TotalProductsAllowed Then
                        EpCom.SelectedScale.Error_MaxProductsReached = True
                        StartAllocationAlert()
                    Else
                        EpCom.SelectedScale.Error_MaxProductsReached = False
                        StopAllocationAlert()
                    End If

                Case DallazaScale.MemoryAllocationModes.FixedProducts, DallazaScale.MemoryAllocationModes.FixedIngredients

                    If TextOverMax > EpCom.SelectedScale.IngredientsPerPLUCount Then
                        EpCom.SelectedScale.Error_MaxIngredientsReached = True
                        StartAllocationAlert()
                    Else
                        EpCom.SelectedScale.Error_MaxIngredientsReached = False
                        StopAllocationAlert()
                    End If

                Case DallazaScale.MemoryAllocationModes.Dynamic

                    If TotalIngredientsLines > EpCom.SelectedScale.MAXIngredientsCount Then
                        EpCom.SelectedScale.Error_MaxIngredientsReached = True
                        StartAllocationAlert()
                    Else
                        EpCom.SelectedScale.Error_MaxIngredientsReached = False
                        StopAllocationAlert()
                    End If

                ' Any other mode leaves both error flags and the alert as they were.
                Case Else

            End Select

        End If


    End Sub
    Private Sub lvArticlesOver_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvArticlesOver.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Each row's Tag holds the article Id, set when the list is built.
    ''' </summary>
    Private Sub lvArticlesOver_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lvArticlesOver.MouseDoubleClick
        Edit(True)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the button that is cleared and the one that is set. The Checked
    ''' test makes only the newly selected button recompute. The Initializing guard skips work while
    ''' the form is being set up.
    ''' </summary>
    Private Sub rbDallazaModeSelected_CheckedChanged(sender As Object, e As EventArgs) Handles rbDallazaModeSelected.CheckedChanged
        If Not Initializing Then
            If rbDallazaModeSelected.Checked Then
                Cursor = Cursors.WaitCursor
                DoDallazaScaleMemoryStatus(cApplication.PluToSend.Selected, True)
                Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub rbDallazaModeAll_CheckedChanged(sender As Object, e As EventArgs) Handles rbDallazaModeAll.CheckedChanged
        If Not Initializing Then
            If rbDallazaModeAll.Checked Then
                Cursor = Cursors.WaitCursor
                DoDallazaScaleMemoryStatus(cApplication.PluToSend.All, True)
                Cursor = Cursors.Default
            End If
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim tmp_Article As cArticle = EpCom.SelectedScale.Articles("1")
        ' Fetches the article stored under key "1" on the selected scale and passes it to
        ' SplitArticleTextsToLines with fixed arguments. No result is shown.
        EpCom.SplitArticleTextsToLines(tmp_Article, 30, 47, 50, True, False, Nothing)
    End Sub

    Private Sub txtPrinterLineLength_TextChanged(sender As Object, e As System.EventArgs) Handles txtPrinterLineLength.TextChanged
    End Sub

    Private Sub txtPrinterLineLength_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrinterLineLength.KeyPress
        ' 48 to 57 are the ASCII codes for the digits 0 to 9, and 8 is Backspace. Any other key is
        ' marked handled, so it never reaches the text box.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Or
        Asc(e.KeyChar) = 8 Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub


#Region "PRINT FORMAT DALLAZA SCALE"

    ''' <summary>
    ''' The block is added to the scale before the data store links the scale's blocks. That way the
    ''' relinking, the relisting and the final reallocation all see the new block.
    ''' </summary>
    Private Sub TextBlockUIE_AddNewItem()
        EpCom.SelectedScale.Add_TextBlocks_Dallaza(New TextBlock_Dallaza())
        PublicVariables.DataStore.LinkScaleTextBlocks(EpCom.SelectedScale)
        ListTextBlocksDallaza()
        Update_TextBlocksDallaza()
    End Sub

    Private Sub Update_TextBlocksDallaza()
        ' Called after every add or remove, so the allocation always follows the current block
        ' list.
        PublicVariables.DataStore.ReAllocateTextBlocksDallaza(EpCom.SelectedScale)
    End Sub

    Private Sub TextBlockUIE1_ContentChanged(ByVal Sender As Object, ByVal e As TextBlocksEventArgs)
        ' e.TextBlockIndex indexes TextBlocks_Dallaza directly. The print format preview is rebuilt
        ' after the block is saved.
        PublicVariables.DataStore.UpdateScaleTextBlock(EpCom.SelectedScale.TextBlocks_Dallaza(e.TextBlockIndex))
        ' The block is saved before the preview is rebuilt, and the preview reads every block
        ' again, not only the one that changed.
        Create_PrintFormat_Dallaza()
    End Sub

    ''' <summary>
    ''' Produces one TEXT line per printer line across all blocks, in list order. _cont is never
    ''' reset between blocks, so each block's lines continue below the previous block's. Example: a
    ''' second block with YposStart 20 and LinesSpacing 30, after a first block of 2 lines, gets y =
    ''' 20 + 2*30 = 80 for its first line.
    ''' </summary>
    Private Sub Create_PrintFormat_Dallaza()
        Dim pf As String = ""

        Dim _cont As Integer = 0
        Dim _yspace As Integer = 8

        For Each tb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza
            ' For a rotated block, y is measured back from PrinterLabelHeight times _yspace and
            ' written first, followed by Xpos and rotation 90. Example: label height 50, YposStart
            ' 20, first line overall gives y = 400 - 20 = 380, written as "TEXT 380,Xpos,...".
            If tb.RotateTsc90Deg Then
                For i As Integer = 1 To tb.Printer_LinesCount
                    Dim y As Integer = (tb.PrinterLabelHeight * _yspace) - (tb.YposStart + (_cont * tb.LinesSpacing))
                    Dim x As Integer = tb.Xpos
                    Dim dx As String = "FONT"
                    Dim _strXpos As String = tb.Xpos.ToString
                    ' A block with an empty FontName uses "FONT". ".TTF" is appended either way.
                    If tb.FontName.Length > 0 Then dx = tb.FontName
                    ' Printer_LineLength is padded to two digits, so 7 becomes "07" inside the
                    ' trailing field.
                    pf = pf & "TEXT " & y.ToString & "," & x.ToString & ",""" & dx & ".TTF"",90," & tb.FontSizeFactor.X.ToString & "," & tb.FontSizeFactor.Y.ToString & ",""@[426;0]@[423;1" & tb.Printer_LineLength.ToString("00") & "]""" & vbCrLf
                    _cont = _cont + 1
                Next
            Else
                ' An unrotated block writes x then y with rotation 0, and y grows by LinesSpacing
                ' for each line already written.
                For i As Integer = 1 To tb.Printer_LinesCount
                    Dim dx As String = "FONT"
                    Dim x As Integer = tb.Xpos
                    Dim y As Integer = tb.YposStart + (_cont * tb.LinesSpacing)
                    If tb.FontName.Length > 0 Then dx = tb.FontName
                    pf = pf & "TEXT " & x.ToString & "," & y.ToString & ",""" & dx & ".TTF"",0," & tb.FontSizeFactor.X.ToString & "," & tb.FontSizeFactor.Y.ToString & ",""@[426;0]@[423;1" & tb.Printer_LineLength.ToString("00") & "]""" & vbCrLf
                    _cont = _cont + 1
                Next
            End If
        Next

        Try

        Catch ex As Exception

        End Try

        ' The whole text is replaced on every rebuild. With no blocks, the preview is cleared.
        txtPrintFormat_Preview.Text = pf
    End Sub

    ''' <summary>
    ''' Sender must be a TextBlockUIE. Its Index picks the block to remove once the user confirms
    ''' with OK. Cancel leaves the blocks untouched.
    ''' </summary>
    Private Sub TextBlockUIE1_Remove(ByVal Sender As Object, ByVal e As TextBlocksEventArgs)
        Select Case MsgBox("REMOVE " & TryCast(Sender, TextBlockUIE).Index.ToString, MsgBoxStyle.OkCancel, "REALLY ?")
            Case MsgBoxResult.Ok
                EpCom.SelectedScale.Remove_TextBlocks_Dallaza(TryCast(Sender, TextBlockUIE).Index)
                ' The same refresh order as when adding: relink, relist, then reallocate on the
                ' reduced block list.
                PublicVariables.DataStore.LinkScaleTextBlocks(EpCom.SelectedScale)
                ListTextBlocksDallaza()
                Update_TextBlocksDallaza()
            Case MsgBoxResult.Cancel
        End Select
    End Sub

    Private Sub TextBlockUIE1_MoveDown(ByVal Sender As Object, ByVal e As TextBlocksEventArgs)
        ' Only shows the sender's Index in a message box; the order of the blocks is not changed
        ' here.
        MsgBox("MOVE DOWN " & TryCast(Sender, TextBlockUIE).Index.ToString)
    End Sub

    Private Sub TextBlockUIE1_MoveUp(ByVal Sender As Object, ByVal e As TextBlocksEventArgs)
        MsgBox("MOVE UP " & TryCast(Sender, TextBlockUIE).Index.ToString)
    End Sub

    ''' <summary>
    ''' Detaches the stored handler delegates from each block by looking its events up by name
    ''' through reflection. Each detach has its own Try, so a missing event or a failed removal on
    ''' one block does not stop the rest.
    ''' </summary>
    Private Sub RemoveTextBlocksDallazaEventHandlers()
        For Each tb As TextBlock_Dallaza In EpCom.SelectedScale.TextBlocks_Dallaza

            Try
                tb.GetType().GetEvent("AddNewItem").RemoveEventHandler(tb, TextBlock_Add_Handler)
            Catch ex As Exception

            End Try

            Try
                tb.GetType().GetEvent("Remove").RemoveEventHandler(tb, TextBlock_Remove_Handler)
            Catch ex As Exception

            End Try

            Try
                tb.GetType().GetEvent("MoveDown").RemoveEventHandler(tb, TextBlock_MoveDown_Handler)
            Catch ex As Exception

            End Try

            Try
                tb.GetType().GetEvent("MoveUp").RemoveEventHandler(tb, TextBlock_MoveUp_Handler)
            Catch ex As Exception

            End Try

            Try
                tb.GetType().GetEvent("ContentChanged").RemoveEventHandler(tb, TextBlock_ContentChanged_Handler)
            Catch ex As Exception

            End Try
        Next

        ' Only the add-handler field is cleared here. The Remove, MoveDown, MoveUp and
        ' ContentChanged handler fields keep their delegates.
        TextBlock_Add_Handler = Nothing

    End Sub

#End Region

End Class
