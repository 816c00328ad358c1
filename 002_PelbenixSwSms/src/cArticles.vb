' Holds the articles (PLUs) read from a scale and lays out their ingredient texts in the
' Ingredients slot list, which is indexed like the scale's ingredient memory. ReadScale empties
' the collection and hands it to a modal ReadArticlesForm. The IngredientsPerPLUCount and
' MemoryMode setters push their values down to every article currently loaded.
' ReAllocateIngredients or ReAllocateIngredients_Blocks then rewrites the slots according to
' MemoryMode, checks each position against MAXIngredientsCount and sets MemoryAllocationError on
' overflow. Each public routine returns 0 on success, or -1 after logging an exception and
' clearing OK.
Option Strict Off
Option Explicit On

Public Class cArticles
	Private mId As Long
	Private mOk As Boolean = False
	Private mVersion As String = "1.0.0.0"
    Private mImportOption As ImportOptions = cArticles.ImportOptions.CreateNew

    ''' <summary>
    ''' Copied into every loaded article by the MemoryMode setter. It selects the branch taken by
    ''' both reallocation methods.
    ''' </summary>
    Private mMemoryMode As DallazaScale.MemoryAllocationModes = DallazaScale.MemoryAllocationModes.None
    ''' <summary>
    ''' Size of each article's fixed block of slots in the fixed modes. The setter copies it into
    ''' the loaded articles.
    ''' </summary>
    Private mIngredientsPerPLUCount As Integer = 0

    Private mProductsCount As Integer = 0
    ''' <summary>
    ''' Slots are written by position and never appended. The list must already hold at least
    ''' MAXIngredientsCount entries, or the reallocation methods throw.
    ''' </summary>
    Private mIngredients As New Ingredients
    Private mMAXProductsCount As Integer = 0
    ''' <summary>
    ''' Upper bound for slot positions. Reaching a position at or above it sets
    ''' mMemoryAllocationError instead of writing.
    ''' </summary>
    Private mMAXIngredientsCount As Integer = 0

    ''' <summary>
    ''' Reset at the start of each reallocation. It is set when any article needs a slot past
    ''' MAXIngredientsCount - 1.
    ''' </summary>
    Private mMemoryAllocationError As Boolean = False
    ''' <summary>
    ''' Only reset to 0, by the Dynamic branch of ReAllocateIngredients.
    ''' </summary>
    Private mMaximumPrinterIngredientsLinesRequiredAfterReAllocation As Integer = 0
    ''' <summary>
    ''' Reset for every article in Dynamic mode, so after the loop it holds only the last article's
    ''' character total.
    ''' </summary>
    Private mIngredientsCharsTotalRequiredAfterReAllocation As Integer = 0

	''' <summary>
	''' Articles keyed by the 1-based Index string that Add assigns, such as "3".
	''' </summary>
	Private mCol As New Collection
	Private Formular As ReadArticlesForm
    Public Enum ImportOptions As Long
        None = 0
        DontImport = 1
        CreateNew = 2
        Overwrite = 3
        KeepAsReaded = 4
    End Enum
    Default Public ReadOnly Property Item(ByVal indexKey As String) As cArticle
        Get
            ' With On Error Resume Next, a missing key yields Nothing instead of throwing.
            On Error Resume Next
            Item = CType(mCol.Item(indexKey), cArticle)
        End Get
    End Property
	Public ReadOnly Property Count() As Integer
		Get
            On Error Resume Next
            Count = mCol.Count
		End Get
	End Property

    Public ReadOnly Property MaximumPrinterIngredientsLinesRequiredAfterReAllocation() As Integer
        Get
            MaximumPrinterIngredientsLinesRequiredAfterReAllocation = mMaximumPrinterIngredientsLinesRequiredAfterReAllocation

        End Get
    End Property
    Public ReadOnly Property IngredientsCharsTotalRequiredAfterReAllocation() As Integer
        Get
            IngredientsCharsTotalRequiredAfterReAllocation = mIngredientsCharsTotalRequiredAfterReAllocation

        End Get
    End Property

    Public ReadOnly Property MemoryAllocationError() As Boolean
        Get
            MemoryAllocationError = mMemoryAllocationError

        End Get
    End Property
    Public Property MAXIngredientsCount() As Integer
        Get
            MAXIngredientsCount = mMAXIngredientsCount

        End Get
        Set(value As Integer)
            mMAXIngredientsCount = value

        End Set
    End Property
    Public Property MAXProductsCount() As Integer
        Get
            MAXProductsCount = mMAXProductsCount

        End Get
        Set(value As Integer)
            mMAXProductsCount = value

        End Set
    End Property

    Public Property ProductsCount() As Integer
        Get
            ProductsCount = mProductsCount

        End Get
        Set(value As Integer)
            mProductsCount = value

        End Set
    End Property

    Public Property Ingredients() As Ingredients
        Get
            Ingredients = mIngredients
        End Get
        Set(value As Ingredients)
            mIngredients = value

        End Set
    End Property

    Public Property IngredientsPerPLUCount() As Integer
        Get
            IngredientsPerPLUCount = mIngredientsPerPLUCount

        End Get
        Set(value As Integer)
            ' Only articles already in the collection receive the new value, so set this after the
            ' articles are loaded.
            mIngredientsPerPLUCount = value

            Dim obj As cArticle
            For Each obj In Me
                obj.IngredientsPerPLUCount = mIngredientsPerPLUCount
            Next
        End Set
    End Property

    Public Property MemoryMode() As DallazaScale.MemoryAllocationModes
        Get
            MemoryMode = mMemoryMode
        End Get
        Set(value As DallazaScale.MemoryAllocationModes)
            ' Like IngredientsPerPLUCount, this reaches only articles loaded at the time it is
            ' set.
            mMemoryMode = value
            Dim obj As cArticle
            For Each obj In Me
                obj.MemoryMode = mMemoryMode
            Next
        End Set
    End Property

    Public Property ImportOption() As ImportOptions
		Get
            ImportOption = mImportOption
		End Get
        Set(value As ImportOptions)
            mImportOption = value
        End Set
	End Property
	Public Property Id() As Long 
		Get
			Id = mId
		End Get
		Set(ByVal Value As Long)
			mId = Value
		End Set
	End Property
	Public Property OK() As Boolean
		Get
			OK = mOk
		End Get
		Set(ByVal Value As Boolean)
			mOk = Value
		End Set
	End Property
	Public ReadOnly Property Version() As String
		Get
			Version = mVersion
		End Get
	End Property
	''' <summary>
	''' Numbers articles in order of addition (the first gets 1) and uses that number as the key.
	''' The fixed-slot layout derives each article's block from it. With no Return, the function
	''' yields 0.
	''' </summary>
	Public Function Add(ByVal Article As cArticle) As Long
		Article.Index = mCol.Count + 1
		mCol.Add(Article, Article.Index.ToString, Nothing, Nothing)
	End Function
	Public Function Remove(ByVal indexKey As String) As Long
		' Remaining articles keep their Index values and keys. No renumbering happens.
		mCol.Remove(indexKey)
	End Function

	Public Function Clear() As Long
		mCol.Clear()
	End Function
	Public Function GetEnumerator() As System.Collections.IEnumerator
		GetEnumerator = mCol.GetEnumerator
	End Function
	Public Function ReadScale() As Long
        Try

            ' The dialog is made 100 units narrower and shorter than the main window.
            Formular = New ReadArticlesForm
            Formular.Width = frmMain.Width - 100
            Formular.Height = frmMain.Height - 100
            ' Emptied before the form receives this collection, so the form starts from no
            ' articles.
            Clear()

            Formular.Articles = Me
            Formular.ShowDialog()
            ' 0 is returned whatever the dialog outcome was.
            ReadScale = 0
        Catch ex As Exception
            mOk = False
			PublicVariables.iLog.SaveErrLog("cArticles.vb", "ReadScale", My.Computer.Name, PublicVariables.AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)

			Return -1

		Finally

			' The Finally block also runs on the error path, so the form is disposed after -1 has
			' been chosen as the result.
			If Formular IsNot Nothing Then Formular.Dispose()

		End Try

	End Function

	''' <summary>
	''' Rebuilds the slots from each article's Texts. The fixed modes give every article its own
	''' block of IngredientsPerPLUCount slots. Dynamic packs each article's kept texts directly
	''' after the previous article's. ProductsOnly leaves the slots untouched.
	''' </summary>
	Function ReAllocateIngredients() As Long
		Try

            Dim IngredientsTargetPosition As Integer = -1
            Dim IngredientsSourcePosition As Integer = -1
            mMemoryAllocationError = False


            Select Case MemoryMode
                Case DallazaScale.MemoryAllocationModes.ProductsOnly
                Case DallazaScale.MemoryAllocationModes.FixedProducts, DallazaScale.MemoryAllocationModes.FixedIngredients


                    Try
                        Dim A As Integer
                        ' Clears every slot first. The position starts at -1 and is incremented
                        ' before use, so it equals A on each pass. The empty Catch ends clearing
                        ' silently on any failure.
                        For A = 0 To mIngredients.List.Count - 1
                            IngredientsSourcePosition = IngredientsSourcePosition + 1
                            mIngredients.List(IngredientsSourcePosition).PluId = 0
                            mIngredients.List(IngredientsSourcePosition).PluNumber = 0
                            mIngredients.List(IngredientsSourcePosition).PluTextIndex = 0
                            mIngredients.List(IngredientsSourcePosition).Text = ""
                        Next
                    Catch ex As Exception
                    End Try
                    Dim art As cArticle
                    For Each art In mCol
                        ' Start of this article's block. For example, with IngredientsPerPLUCount
                        ' 4, Index 3 maps to slots 8 to 11.
                        IngredientsTargetPosition = (art.Index - 1) * mIngredientsPerPLUCount
                        ' The clearing stops at MAXIngredientsCount, where the loop below flags
                        ' the overflow.
                        For B As Integer = 0 To mIngredientsPerPLUCount - 1
                            IngredientsSourcePosition = (IngredientsTargetPosition) + B
                            If IngredientsSourcePosition > mMAXIngredientsCount - 1 Then Exit For
                            mIngredients.List(IngredientsSourcePosition).PluId = 0
                            mIngredients.List(IngredientsSourcePosition).PluNumber = 0
                            mIngredients.List(IngredientsSourcePosition).PluTextIndex = 0
                            mIngredients.List(IngredientsSourcePosition).Text = ""
                        Next

                        ' Copies Texts(0) to Texts(IngredientsPerPLUCount - 1) into the block, and
                        ' PluTextIndex records the position inside the article. Past the bound
                        ' this article stops early, and later articles with higher Index overflow
                        ' as well.
                        For IngredientsPLUTextPosition As Integer = 0 To mIngredientsPerPLUCount - 1
                            IngredientsSourcePosition = (IngredientsTargetPosition) + IngredientsPLUTextPosition
                            If IngredientsSourcePosition > mMAXIngredientsCount - 1 Then
                                mMemoryAllocationError = True
                                Exit For
                            End If
                            mIngredients.List(IngredientsSourcePosition).PluId = art.Id
                            mIngredients.List(IngredientsSourcePosition).PluNumber = art.PluNumber
                            mIngredients.List(IngredientsSourcePosition).PluTextIndex = IngredientsPLUTextPosition
                            mIngredients.List(IngredientsSourcePosition).Text = art.Texts(IngredientsPLUTextPosition)

                            Debug.Print("FIX Ingredients (" & IngredientsSourcePosition.ToString("0000") & ") " & "|" & mIngredients.List(IngredientsSourcePosition).Text & "|")
                        Next

                        Dim LingIngCol As New List(Of Ingredient)

                        ' Collects every slot whose PluId equals this article's Id, so articles
                        ' sharing an Id would be merged here.
                        LingIngCol = mIngredients.List.Where(Function(x) x.PluId = art.Id).ToList()

                        Dim txtIng As String = ""
                        For Each ting As Ingredient In LingIngCol
                            txtIng += ting.Text
                        Next

                        ' The reassembly below only writes Debug output and changes no state. It
                        ' cuts the joined text into lines of each block's Printer_LineLength.
                        ' StartPosition carries the offset after the last full line into the next
                        ' block.
                        Dim StartPosition As Integer = 0
                        For Each tb As TextBlock_Dallaza In PublicVariables.EpCom.SelectedScale.TextBlocks_Dallaza
                            Dim txt As String = ""
                            Dim debugTxt As String = ""
                            Dim MissLineFeed As Boolean = True
                            ' Per-block cap on characters examined. For example, 3 lines of 20
                            ' stop the scan after 60 characters.
                            Dim MaxChars As Integer = (tb.Printer_LinesCount * tb.Printer_LineLength)
                            For i As Integer = StartPosition To txtIng.Length - 1
                                txt += txtIng.Substring(i, 1)
                                debugTxt += txtIng.Substring(i, 1)

                                If txt.Length = tb.Printer_LineLength Then
                                    StartPosition = (i + 1)
                                    Debug.Print("ING REASSEMBLY TO LINES |" & txt & "|  " & tb.Index & " : " & tb.Printer_LineLength)
                                    txt = ""
                                    MissLineFeed = False
                                End If

                                If debugTxt.Length = MaxChars Then
                                    Exit For
                                End If
                            Next
                            ' True when the block produced no full line. The leftover partial text
                            ' is then printed with a "<" marker.
                            If MissLineFeed Then
                                Debug.Print("ING REASSEMBLY TO LINES |" & txt & "|" & "<" & " " & tb.Index & " : " & tb.Printer_LineLength)
                            End If
                        Next
                    Next

                Case DallazaScale.MemoryAllocationModes.Dynamic

                    ' First free slot for the next article. It starts at 0 and moves past each
                    ' article's entries.
                    Dim IngredientsBasePosition As Integer = 0

                    mMaximumPrinterIngredientsLinesRequiredAfterReAllocation = 0

                    Try
                        Dim A As Integer
                        For A = 0 To mIngredients.List.Count - 1
                            IngredientsSourcePosition = IngredientsSourcePosition + 1
                            mIngredients.List(IngredientsSourcePosition).PluId = 0
                            mIngredients.List(IngredientsSourcePosition).PluNumber = 0
                            mIngredients.List(IngredientsSourcePosition).PluTextIndex = 0
                            mIngredients.List(IngredientsSourcePosition).Text = ""
                        Next

                    Catch ex As Exception
                    End Try

                    Dim art As cArticle
                    For Each art In mCol

                        IngredientsTargetPosition = IngredientsBasePosition
                        ' Starting at base - 1 means an article that keeps no entries leaves the
                        ' base unchanged at the end of the loop.
                        IngredientsSourcePosition = IngredientsBasePosition - 1

                        Dim pluIngrCol As New Ingredients

                        mIngredientsCharsTotalRequiredAfterReAllocation = 0
                        ' Runs from 0 to MaxIngredientsCount inclusive, so each article's Texts
                        ' must hold MaxIngredientsCount + 1 entries.
                        For IngredientsPLUTextPosition As Integer = 0 To PublicVariables.EpCom.MaxIngredientsCount
                            Debug.Print("PLU TEXT " & IngredientsPLUTextPosition.ToString("00") & " " & "|" & art.Texts(IngredientsPLUTextPosition) & "|")

                        Next
                        Try
                            ' This branch keeps only texts that are non-empty after trimming and
                            ' removing dots, and appends a space to each. PluTextIndex counts only
                            ' kept entries, so it stays contiguous. This branch adds nothing to
                            ' the character total.
                            If PublicVariables.EpCom.SelectedScale.DontCreateIngredientsSpaces Then
                                For IngredientsPLUTextPosition As Integer = 0 To PublicVariables.EpCom.MaxIngredientsCount

                                    If Trim(art.Texts(IngredientsPLUTextPosition)).Replace(".", "").Length > 0 Then
                                        Dim ing As New Ingredient
                                        ing.PluId = art.Id
                                        ing.PluNumber = art.PluNumber
                                        ing.PluTextIndex = pluIngrCol.List.Count
                                        ing.Text = art.Texts(IngredientsPLUTextPosition) & " "
                                        pluIngrCol.List.Add(ing)
                                        Debug.Print("TMP INGREDIENT " & "|" & IngredientsPLUTextPosition.ToString("00") & "|" & ing.Text & "|")
                                    End If

                                Next
                            Else

                                For IngredientsPLUTextPosition As Integer = 0 To PublicVariables.EpCom.MaxIngredientsCount

                                    ' A blank text is kept only if a later text is non-blank,
                                    ' which drops trailing blanks but keeps interior ones. For
                                    ' example, "A", "", "B", "." keeps "A", "" and "B".
                                    Dim PluTextIsOK As Boolean = False
                                    If Trim(art.Texts(IngredientsPLUTextPosition)).Replace(".", "").Length = 0 Then
                                        For IngredientsPLUTextPositionNext = IngredientsPLUTextPosition + 1 To PublicVariables.EpCom.MaxIngredientsCount
                                            If Trim(art.Texts(IngredientsPLUTextPositionNext)).Replace(".", "").Length > 0 Then
                                                PluTextIsOK = True
                                                Exit For
                                            End If
                                        Next
                                    Else
                                        PluTextIsOK = True
                                    End If
                                    If PluTextIsOK Then
                                        Dim ing As New Ingredient
                                        ing.PluId = art.Id
                                        ing.PluNumber = art.PluNumber
                                        ing.PluTextIndex = pluIngrCol.List.Count
                                        ing.Text = art.Texts(IngredientsPLUTextPosition)

                                        ' Counts characters of the kept texts, blanks included,
                                        ' for the current article only.
                                        mIngredientsCharsTotalRequiredAfterReAllocation += ing.Text.Length

                                        pluIngrCol.List.Add(ing)
                                        Debug.Print("TMP INGREDIENT " & "|" & IngredientsPLUTextPosition.ToString("00") & "|" & ing.Text & "|")
                                    End If
                                Next
                            End If
                        Catch ex As Exception
                        End Try
                        ' Places the kept entries consecutively from IngredientsTargetPosition.
                        ' Reaching the bound sets the error flag and stops this article.
                        For IngredientsPLUTextPosition As Integer = 0 To pluIngrCol.List.Count - 1

                            IngredientsSourcePosition = (IngredientsTargetPosition) + IngredientsPLUTextPosition
                            If IngredientsSourcePosition > mMAXIngredientsCount - 1 Then
                                mMemoryAllocationError = True
                                Exit For
                            End If
                            mIngredients.List(IngredientsSourcePosition).PluId = art.Id
                            mIngredients.List(IngredientsSourcePosition).PluNumber = art.PluNumber
                            mIngredients.List(IngredientsSourcePosition).PluTextIndex = IngredientsPLUTextPosition
                            mIngredients.List(IngredientsSourcePosition).Text = pluIngrCol.List(IngredientsPLUTextPosition).Text

                            Debug.Print("DYN Ingredients (" & IngredientsSourcePosition.ToString("0000") & ") " & "|" & mIngredients.List(IngredientsSourcePosition).Text & "|")

                        Next

                        ' The next article starts right after the last slot used. After an
                        ' overflow the base lies past the bound, so every later article with
                        ' entries flags on its first one.
                        IngredientsBasePosition = IngredientsSourcePosition + 1

                    Next

            End Select
            ' Returns 0 even when MemoryAllocationError was set, so callers must read that
            ' property separately.
            Return 0
        Catch ex As Exception
            mOk = False
			PublicVariables.iLog.SaveErrLog("Article.vb", "ReAllocateIngredients", My.Computer.Name, My.User.Name, 0, 0, ex.Source, ex.Message, Nothing)

			Return -1
		Finally
		End Try
	End Function
	''' <summary>
	''' Fills each product's fixed slots in order from its LongText_Blocks, walking the scale's text
	''' blocks line by line. Each slot holds at most MaxTextLength_DallazaArgeo characters. Dynamic and
	''' ProductsOnly change nothing.
	''' </summary>
	Function ReAllocateIngredients_Blocks() As Long
		Try

            Dim IngredientsTargetPosition As Integer = -1
            Dim IngredientsSourcePosition As Integer = -1

            ' Block list position, 1-based line within it, and a read cursor
            ' (RemainingLineBlockTextLength) into the article's LongText_Blocks.
            Dim PluTargetBlocksIndex As Integer = 0
            Dim PluTargetBlocksLine As Integer = 1
            Dim PluTargetRemainingCharsAvailable As Integer = 0
            Dim PluSourceRemainingChars As Integer = 0
            Dim RemainingLineBlockTextLength As Integer = 0
            Dim LineBlockStartPostion As Integer = 0
            Dim LineBlockEndPostion As Integer = 0
            Dim FillPosition As Integer = 0
            Dim Fill As Boolean = False

            mMemoryAllocationError = False


            Select Case MemoryMode
                Case DallazaScale.MemoryAllocationModes.ProductsOnly

                Case DallazaScale.MemoryAllocationModes.FixedProducts, DallazaScale.MemoryAllocationModes.FixedIngredients
                    For Each art As cArticle In mCol
                        ' Same block start as ReAllocateIngredients: (Index - 1) *
                        ' IngredientsPerPLUCount.
                        IngredientsTargetPosition = (art.Index - 1) * mIngredientsPerPLUCount

                        ' Cursors restart for every article, so each article's text is read from
                        ' its first character and its first block.
                        PluTargetBlocksIndex = 0
                        PluTargetBlocksLine = 1
                        PluTargetRemainingCharsAvailable = 0
                        PluSourceRemainingChars = 0
                        RemainingLineBlockTextLength = 0
                        LineBlockStartPostion = 0
                        LineBlockEndPostion = 0
                        FillPosition = 0

                        For IngredientsPLUTextPosition As Integer = 0 To mIngredientsPerPLUCount - 1
                            IngredientsSourcePosition = (IngredientsTargetPosition) + IngredientsPLUTextPosition
                            If IngredientsSourcePosition > mMAXIngredientsCount - 1 Then
                                mMemoryAllocationError = True
                                Exit For
                            End If
                            mIngredients.List(IngredientsSourcePosition).PluId = art.Id
                            mIngredients.List(IngredientsSourcePosition).PluNumber = art.PluNumber
                            mIngredients.List(IngredientsSourcePosition).PluTextIndex = IngredientsPLUTextPosition

                            ' Each slot starts empty, and the Do loop appends to it until the slot
                            ' is full or the blocks run out.
                            mIngredients.List(IngredientsSourcePosition).Text = ""

                            Do While True

                                ' Once the scale's blocks are exhausted, the loop ends at once for
                                ' each remaining slot. Those slots keep this article's ids with
                                ' empty text.
                                If PluTargetBlocksIndex + 1 > PublicVariables.EpCom.SelectedScale.TextBlocks_Dallaza.Count Then
                                    Exit Do
                                End If

                                Dim currTextBlock As TextBlock_Dallaza = PublicVariables.EpCom.SelectedScale.TextBlocks_Dallaza(PluTargetBlocksIndex)
                                FillPosition = 0
                                ' Sums the capacity, line length times line count, of blocks whose
                                ' Index is below PluTargetBlocksIndex. This gives the character
                                ' offset where the current block starts.
                                For Each tb As TextBlock_Dallaza In PublicVariables.EpCom.SelectedScale.TextBlocks_Dallaza
                                    If PluTargetBlocksIndex > tb.Index Then
                                        FillPosition += (tb.Printer_LineLength * tb.Printer_LinesCount)
                                    End If
                                Next

                                LineBlockEndPostion = FillPosition + (currTextBlock.Printer_LineLength * currTextBlock.Printer_LinesCount) - 1
                                LineBlockStartPostion = FillPosition + ((PluTargetBlocksLine - 1) * currTextBlock.Printer_LineLength)
                                Dim LineBlockEndPostionTMP As Integer = LineBlockStartPostion + currTextBlock.Printer_LineLength

                                ' While the cursor is inside the block, records the characters
                                ' left in it, end inclusive. For example, end 59 and cursor 40
                                ' give 20. The first assignment is overwritten at the next
                                ' free-space calculation.
                                If RemainingLineBlockTextLength >= FillPosition And RemainingLineBlockTextLength < LineBlockEndPostion Then
                                    PluTargetRemainingCharsAvailable = (LineBlockEndPostionTMP - RemainingLineBlockTextLength)
                                    PluSourceRemainingChars = ((LineBlockEndPostion - RemainingLineBlockTextLength) + 1)

                                Else
                                End If

                                Dim PluText As String = art.LongText_Blocks

                                ' Free room left in this slot, capped by the scale's
                                ' MaxTextLength_DallazaArgeo.
                                PluTargetRemainingCharsAvailable = (PublicVariables.EpCom.SelectedScale.MaxTextLength_DallazaArgeo - mIngredients.List(IngredientsSourcePosition).Text.Length)
                                ' When a whole line fits, appends the next Printer_LineLength
                                ' characters. If LongText_Blocks is too short, Substring throws,
                                ' and the outer handler returns -1.
                                If PluTargetRemainingCharsAvailable >= PluText.Substring(RemainingLineBlockTextLength, currTextBlock.Printer_LineLength).Length Then
                                    mIngredients.List(IngredientsSourcePosition).Text += PluText.Substring(RemainingLineBlockTextLength, currTextBlock.Printer_LineLength)
                                    RemainingLineBlockTextLength = RemainingLineBlockTextLength + currTextBlock.Printer_LineLength
                                Else
                                    If PluTargetRemainingCharsAvailable > 0 Then
                                        ' Partial fill takes whichever is smaller, the slot's free
                                        ' room or the characters left in the block.
                                        Dim NewLineLegth As Integer = PluTargetRemainingCharsAvailable
                                        If PluSourceRemainingChars < PluTargetRemainingCharsAvailable Then
                                            NewLineLegth = PluSourceRemainingChars
                                        End If
                                        mIngredients.List(IngredientsSourcePosition).Text += PluText.Substring(RemainingLineBlockTextLength, NewLineLegth)
                                        RemainingLineBlockTextLength = RemainingLineBlockTextLength + NewLineLegth
                                    Else
                                        ' The slot is full. The loop leaves for the next slot,
                                        ' which resumes at the same cursor, block and line.
                                        Fill = True
                                    End If
                                End If

                                If Fill Then
                                    Fill = False
                                    Exit Do
                                End If
                                If RemainingLineBlockTextLength >= FillPosition And RemainingLineBlockTextLength < LineBlockEndPostion Then
                                    PluTargetRemainingCharsAvailable = (LineBlockEndPostionTMP - RemainingLineBlockTextLength)
                                    If PluTargetRemainingCharsAvailable <= 0 Then
                                        PluTargetBlocksLine += 1
                                    End If
                                Else
                                    PluTargetBlocksLine = 1
                                    PluTargetBlocksIndex += 1
                                End If

                            Loop

                        Next

                    Next

                Case DallazaScale.MemoryAllocationModes.Dynamic

            End Select
            ' Overflow is reported through MemoryAllocationError and not through the return value.
            Return 0
        Catch ex As Exception
            mOk = False
			PublicVariables.iLog.SaveErrLog("Article.vb", "ReAllocateIngredients_Blocks", My.Computer.Name, My.User.Name, 0, 0, ex.Source, ex.Message, Nothing)

			Return -1
		Finally
		End Try
	End Function
	Public Sub New()
	End Sub
End Class
