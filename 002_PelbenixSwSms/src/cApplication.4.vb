' Handles the scale work of the application: ticket reading, scale selection, adding articles and
' customers, filling ListViews, and preparing ingredient text for DallazaArgeo scales. Most
' methods work on state the class keeps: the selected shop, section, scale and family, the mOk
' flag, the two ticket-reader timers and the frmMain toolbar buttons. Storage is passed to
' PublicVariables.DataStore. Start first starts the shop tree and only then may begin automatic
' reading. Failures are caught, written to the error log and returned as -1 or False instead of
' being thrown.
Imports System.Data.OleDb
Imports Pelbenix.Sw.Std
Imports Pelbenix.Sw.Std.cPrintMode
Imports Pelbenix.Sw.Std.Shared
Imports Pelbenix.Sw.Std.Constants

Partial Public Class cApplication

#Region " Members "


#End Region

#Region " Timers "

#End Region

#Region " Methods "

  ''' <summary>
  ''' Walks every shop, then each of its sections, then each section's scales in
  ''' PublicVariables.EpCom.Shops, and stops at the first scale with AutoTicketReading set. It
  ''' returns False when no scale is marked or any collection is empty. An exception is logged,
  ''' clears mOk and also gives False, so Start treats an error here the same as having no scale to
  ''' read.
  ''' </summary>
  Public Function IsAtLeastOneScaleForReading() As Boolean
    Try

      For Each Shop As cShop In PublicVariables.EpCom.Shops
        For Each Section As cSection In Shop.Sections
          For Each Scale As cScale In Section.Scales
            If Scale.AutoTicketReading Then
              Return True
            End If
          Next

        Next
      Next

      Return False


    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "IsAtLeastOneScaleForReading",
                                      My.Computer.Name,
                                      My.User.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return False
    End Try

  End Function

  ''' <summary>
  ''' Delegates to the data store. On an exception it logs and clears mOk, and because the catch has
  ''' no Return the function gives the Boolean default, False.
  ''' </summary>
  Public Function IsDuplicitArticleCode(ByVal Article As cArticle) As Boolean
    Try
      Return PublicVariables.DataStore.IsDuplicitArticleCode(Article)

    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "IsDuplicitArticleCode",
                                      My.Computer.Name,
                                      My.User.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
    End Try
  End Function

  ''' <summary>
  ''' Works the same way as IsDuplicitArticleCode, but for the PLU. An exception is logged, clears
  ''' mOk and falls through to the Boolean default, False.
  ''' </summary>
  Public Function IsDuplicitArticlePLU(ByVal Article As cArticle) As Boolean
    Try
      Return PublicVariables.DataStore.IsDuplicitArticlePLU(Article)

    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "IsDuplicitArticlePLU",
                                      My.Computer.Name,
                                      My.User.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
    End Try
  End Function

  ''' <summary>
  ''' Returns 0 through assignment to the function name when mSettings.Update succeeds. On failure
  ''' it returns -1, clears mOk and logs the application user rather than the operating-system user.
  ''' </summary>
  Public Function UpdateSettings() As Long
    Try
      mSettings.Update()
      UpdateSettings = 0

    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "UpdateSettings",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1
    End Try

  End Function

  ''' <summary>
  ''' Unlike UpdateSettings, a failed save leaves mOk unchanged, so the -1 result is the only sign
  ''' of the failure.
  ''' </summary>
  Public Function SaveSettings() As Long
    Try
      mSettings.Save()
      SaveSettings = 0

    Catch ex As Exception
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "SaveSettings",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1
    End Try

  End Function

  ''' <summary>
  ''' Starts a manual read of the selected scale through the manual timer, with
  ''' CanContinueReadingTickets set so that the reading can go on. The timer is started only when it
  ''' is not already enabled, so a second call leaves a running timer in place. All four reading
  ''' buttons are disabled here, and this method never enables them again.
  ''' </summary>
  Public Function ReadTicketsOfSelectedScale() As Long
    Try
      CanContinueReadingTickets = True

      ManualTicketReaderTimer.Interval = 200
      If Not ManualTicketReaderTimer.Enabled Then
        ManualTicketReaderTimer.Start()
      End If

      frmMain.tsBtnStartAutomaticTicketReading2.Enabled = False
      frmMain.tsBtnStopAutomaticTicketReading2.Enabled = False

      frmMain.tsBtnManualReadTickets2.Enabled = False
      frmMain.tsBtnManualClearTickets2.Enabled = False

      Return 0
    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "ReadTicketsOfSelectedScale",
                                      My.Computer.Name,
                                      My.User.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1

    End Try

  End Function

  ''' <summary>
  ''' Runs the same manual-timer pass as ReadTicketsOfSelectedScale, but first clears the stop-await
  ''' flag and marks the selected scale with ManualErasingTicketsAndTotals. That flag is set before
  ''' the timer starts. If mSelectedScale is Nothing, that line throws first, so the timer is never
  ''' started and the buttons are left as they were. The method then returns -1 with mOk cleared.
  ''' </summary>
  Public Function EraseTicketsOfSelectedScale() As Long
    Try
      mAutoTicketReading_Handler_StopAwait = False

      mSelectedScale.ManualErasingTicketsAndTotals = True

      CanContinueReadingTickets = True

      ManualTicketReaderTimer.Interval = 200
      If Not ManualTicketReaderTimer.Enabled Then
        ManualTicketReaderTimer.Start()
      End If

      frmMain.tsBtnStartAutomaticTicketReading2.Enabled = False
      frmMain.tsBtnStopAutomaticTicketReading2.Enabled = False

      frmMain.tsBtnManualReadTickets2.Enabled = False
      frmMain.tsBtnManualClearTickets2.Enabled = False

      Return 0
    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "EraseTicketsOfSelectedScale",
                                      My.Computer.Name,
                                      My.User.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1

    End Try

  End Function


  ''' <summary>
  ''' Starts automatic reading on its own timer at 200 ms and clears the stop-await flag so the
  ''' handler is not held back.
  ''' </summary>
  Public Function StartReadingTickets() As Long
    Try
      mAutoTicketReading_Handler_StopAwait = False

      CanContinueReadingTickets = True

      AutomaticTicketReaderTimer.Interval = 200
      If Not AutomaticTicketReaderTimer.Enabled Then AutomaticTicketReaderTimer.Start()

      frmMain.tsBtnStartAutomaticTicketReading2.Enabled = False
      frmMain.tsBtnStopAutomaticTicketReading2.Enabled = True

      ' The running flag must be set before the two manual buttons take their state from it. Both
      ' buttons then become disabled. Set after them, the buttons would follow the previous run
      ' state.
      mAutomaticTicketReadingRunning = True

      frmMain.tsBtnManualReadTickets2.Enabled = Not mAutomaticTicketReadingRunning
      frmMain.tsBtnManualClearTickets2.Enabled = Not mAutomaticTicketReadingRunning

      Return 0
    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "StartReadingTickets",
                                      My.Computer.Name,
                                      My.User.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1

    End Try

  End Function

  ''' <summary>
  ''' Undoes StartReadingTickets in reverse order: it stops continuation and asks the handler to
  ''' stop awaiting before it stops the timer and clears the running flag. No toolbar buttons are
  ''' changed and the manual timer is left as it is.
  ''' </summary>
  Public Function StopReadingTickets() As Long
    Try

      CanContinueReadingTickets = False
      mAutoTicketReading_Handler_StopAwait = True

      AutomaticTicketReaderTimer.Stop()

      mAutomaticTicketReadingRunning = False

      Return 0
    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "StopReadingTickets",
                                      My.Computer.Name,
                                      My.User.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1

    End Try
  End Function

  ''' <summary>
  ''' The shop tree is started before anything else. Automatic reading starts only when
  ''' AutoStartTicketeReading is set and at least one scale is marked for it. VB's And does not
  ''' short-circuit, so the scale walk runs even when the setting is off.
  ''' </summary>
  Public Function Start() As Long
    Try
      mShops.Start()

      If mSettings.AutoStartTicketeReading And IsAtLeastOneScaleForReading() Then
        StartReadingTickets()
      End If
      ' The result of StartReadingTickets is ignored, so Start reports 0 even when starting the
      ' reader returned -1.
      Start = 0

    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "Start",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1

    End Try
  End Function

  ''' <summary>
  ''' Sets the Selected state in two places: on the scale entry in mShops, and in the data store.
  ''' The entry is found by the string form of each selected Id. For example, shop 3, section 7 and
  ''' scale 12 reach mShops("3").Sections("7").Scales("12"). After the store call, mOk takes the
  ''' selected scale's OK flag.
  ''' </summary>
  Public Function SelectScale(ByVal SelectedState As Boolean) As Long
    Try
      mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales(mSelectedScale.Id.ToString).Selected = SelectedState

      PublicVariables.DataStore.SelectScale(mSelectedScale, SelectedState)

      mOk = mSelectedScale.OK
      SelectScale = 0
    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "SelectScale",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1


    End Try
  End Function

  ''' <summary>
  ''' Only the Id of the current SelectedScale object is changed. No other scale object is selected,
  ''' so the rest of that object's fields keep their earlier values.
  ''' </summary>
  Public Function SelectActualScale(ByVal ScaleID As Integer) As Long
    Try
      SelectedScale.Id = ScaleID
      SelectActualScale = 0
    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "SelectActualScale",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1


    End Try
  End Function

  Public Function AddArticle(ByVal Modified As Boolean, ByVal ToSection As Boolean) As Long
    Try
      ' A fresh article is built from the current shop, section, scale and family selection, so
      ' all four must be set. Ingredients are copied only for DallazaArgeo scales. The article is
      ' stored only when Add leaves it OK.
      mArticle = New cArticle

      mArticle.ToSection = ToSection
      mArticle.ShopID = mSelectedShop.Id
      mArticle.Section = mSelectedSection
      mArticle.Scale = mSelectedScale
      ' A family of its own, loaded by the selected one's Id: picking another family in the
      ' editor must not change the family the tree shows.
      mArticle.Family = New cFamily With {.Id = mSelectedFamily.Id}

      If mSelectedScale.Type = cScale.ScaleType.DallazaArgeo Then
        mArticle.Ingredients = mSelectedScale.Ingredients
      End If

      mArticle.Add()
      mOk = mArticle.OK

      If mArticle.OK Then
        PublicVariables.DataStore.AddArticle(mArticle, Modified, False)
      Else
      End If
      ' Returns 0 even when Add leaves the article not OK and nothing is stored. Callers must read
      ' mOk to tell the two cases apart.
      AddArticle = 0


    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "AddArticle",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1

    End Try
  End Function


  ''' <summary>
  ''' Builds a customer from the current shop, section and scale selection in the same way as
  ''' AddArticle. It carries only the scale Id, with no family or ingredients. It returns 0 whether
  ''' or not the customer ended up OK, and mOk holds the real outcome.
  ''' </summary>
  Public Function AddCustomer(ByVal Modified As Boolean, ByVal ToSection As Boolean) As Long
    Try
      mCustomer = New Customer

      mCustomer.ToSection = ToSection
      mCustomer.ShopID = mSelectedShop.Id
      mCustomer.Section = mSelectedSection
      mCustomer.ScaleID = mSelectedScale.Id


      mCustomer.Add()
      mOk = mCustomer.OK

      If mCustomer.OK Then
        PublicVariables.DataStore.AddCustomer(mCustomer, Modified, False)
      Else
      End If
      AddCustomer = 0


    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "AddCustomer",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1

    End Try
  End Function

  ''' <summary>
  ''' Failures here leave mOk unchanged and return -1. Because the result is set to 0 before the
  ''' event is raised, an exception thrown while raising the event still makes the function return
  ''' -1.
  ''' </summary>
  Public Function ListArticles_Family(ByVal LV As ListView, ByVal FamilyID As Long) As Long
    Try
      ' Family 0 is no family chosen (a scale's PLU node): the selected scale's articles, as that
      ' node lists them, and not every article of the database.
      If FamilyID = 0 Then
        PublicVariables.DataStore.ListArticles_Scale(LV, SelectedScale.Id)
      Else
        PublicVariables.DataStore.ListArticles_Family(LV, FamilyID)
      End If
      ListArticles_Family = 0

      ' The articles-listed event is raised only after the list has been filled, and only for
      ' DallazaArgeo scales.
      If SelectedScale.Type = cScale.ScaleType.DallazaArgeo Then
        SelectedScale.DoRaiseEvent_ArticlesListed()
      End If

    Catch ex As Exception
      PublicVariables.iLog.SaveErrLog("cScale.vb",
                                      "ListArticles_Family",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1


    End Try
  End Function

  ''' <summary>
  ''' Fills the ListView with the ingredients of the given scale. No event is raised, and a failure
  ''' leaves mOk unchanged and returns -1.
  ''' </summary>
  Public Function ListIngredients_Scale(ByVal LV As ListView, ByVal ScaleID As Long) As Long
    Try
      PublicVariables.DataStore.ListIngredients_Scale(LV, ScaleID)
      ListIngredients_Scale = 0


    Catch ex As Exception
      PublicVariables.iLog.SaveErrLog("cScale.vb",
                                      "ListIngredients_Scale",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1


    End Try
  End Function

  ''' <summary>
  ''' Only DallazaArgeo scales are processed; for any other type nothing is loaded or written and 0 is
  ''' returned. The two limit flags are cleared first, so only problems found during this call can
  ''' block the write at the end.
  ''' </summary>
  Public Function DoMemoryAlocation_Ingredients(ByVal PLUsToSend As PluToSend) As Long
    Try
      If SelectedScale.Type = cScale.ScaleType.DallazaArgeo Then

        SelectedScale.Error_MaxIngredientsReached = False
        SelectedScale.Error_MaxProductsReached = False

        PublicVariables.DataStore.GetAllScalesPLUs(SelectedScale, PLUsToSend)
        PublicVariables.DataStore.GetScalesIngredients(SelectedScale)

        ' ErrorArticles is emptied at the start of every call, so it holds entries from this run
        ' only.
        ErrorArticles.Clear()
        For Each Article As cArticle In SelectedScale.Articles
          ' Only articles with UseLongText are changed here. There are four paths: decode with
          ' scale blocks, decode without blocks, blocks without decode, and neither. In the last
          ' path the raw LongText is passed on.
          If Article.UseLongText Then
            ' -------------- Dallaza --------------
            If SelectedScale.DecodeIngredientsToWords Then
              If SelectedScale.TextBlocks_Dallaza.Count > 0 Then
                System.Diagnostics.Debug.Print("STARTING SPLITTING TEXT TO WORDS/content_converted (Create_Article_LongText_Blocks)")
                Create_Article_LongText_Blocks(SelectedScale, Article)
                For Each Block As TextBlock_Dallaza In Article.TextBlocks_Dallaza
                  Dim bLineText As String = ""
                  Dim All As Boolean = True
                  ' This line-fitting pass only writes Debug output and changes nothing but its
                  ' own locals. With Printer_LineLength 20 and 45 converted characters, the buffer
                  ' resets at 20 and 40, All becomes False and 5 characters are left. With 15
                  ' characters the length 20 is never reached, so All stays True.
                  For j As Integer = 0 To Block.Content_Converted.Length - 1
                    bLineText += Block.Content_Converted.Substring(j, 1)
                    ' The article block's Index selects the matching scale block, so every article
                    ' block Index must be a valid position in the scale's TextBlocks_Dallaza.
                    If bLineText.Length = SelectedScale.TextBlocks_Dallaza(Block.Index).Printer_LineLength Then
                      ' BLOCK HAS FULL LINE BUT TEXT CAN CONTINUE IN NEXT BLOCK
                      System.Diagnostics.Debug.Print("BLOCK.Content_Converted |" & bLineText & "|  " & Block.Index & " : " & SelectedScale.TextBlocks_Dallaza(Block.Index).Printer_LineLength)
                      bLineText = ""
                      All = False
                    End If

                  Next
                  If All Then
                    ' FOR 20x2 CONTAINS TEXT THAT DONT USE TWO LINES
                    System.Diagnostics.Debug.Print("BLOCK.Content_Converted " & bLineText & "|< " & Block.Index & " : " & SelectedScale.TextBlocks_Dallaza(Block.Index).Printer_LineLength)
                  End If
                Next

                ' -------------- Dallaza --------------
                Article.LongText_Blocks = ""
                ' The converted blocks are joined in block order with no separator. The joined
                ' text is then given to AddLongTextToArticleTexts, starting at 1 and limited by
                ' MaxTextLength_DallazaArgeo and IngredientsPerPLUCount.
                For Each Block As TextBlock_Dallaza In Article.TextBlocks_Dallaza
                  Article.LongText_Blocks += Block.Content_Converted
                Next

                ' -------------- Dallaza --------------
                AddLongTextToArticleTexts(Article, Article.LongText_Blocks, 1, SelectedScale.MaxTextLength_DallazaArgeo, SelectedScale.IngredientsPerPLUCount)

              Else

                ' -------------- Dallaza --------------
                SplitArticleTextsToLines(Article, SelectedScale.MaxTextLength_DallazaArgeo, SelectedScale.PrinterLineLength, 50, True, False, Nothing)
                ' -------------- Dallaza --------------

                Dim iRows As Integer = 1
                ' With no scale blocks, the whole converted text is split into lines of
                ' PrinterLineLength. iRows starts at 1 and grows after each full line. For
                ' example, 45 characters with line length 20 end with iRows at 3 and 5 characters
                ' left over. As above, only Debug output depends on this.
                Dim bLineText As String = ""
                Dim All As Boolean = True
                For j As Integer = 0 To Article.LongText_Converted.Length - 1

                  bLineText += Article.LongText_Converted.Substring(j, 1)

                  If bLineText.Length = SelectedScale.PrinterLineLength Then
                    ' BLOCK HAS FULL LINE BUT TEXT CAN CONTINUE IN NEXT BLOCK
                    System.Diagnostics.Debug.Print(bLineText & "|  " & iRows & " : " & SelectedScale.PrinterLineLength)
                    bLineText = ""
                    All = False
                    iRows += 1
                  End If

                Next
                If All Then
                  ' FOR 20x2 CONTAINS TEXT THAT DONT USE TWO LINES
                  System.Diagnostics.Debug.Print(bLineText & "|< " & iRows & " : " & SelectedScale.PrinterLineLength)
                End If

                ' -------------- Dallaza --------------
                AddLongTextToArticleTexts(Article, Article.LongText_Converted, 1, SelectedScale.MaxTextLength_DallazaArgeo, SelectedScale.IngredientsPerPLUCount)

              End If
            Else

              ' Without decoding to words, the article blocks are still built. However, the text
              ' passed on is the whole-text LongText_Converted, not a join of the blocks.
              If SelectedScale.TextBlocks_Dallaza.Count > 0 Then
                Create_Article_LongText_Blocks(SelectedScale, Article)

                ' -------------- Dallaza --------------
                SplitArticleTextsToLines(Article, SelectedScale.MaxTextLength_DallazaArgeo, SelectedScale.PrinterLineLength, 50, True, False, Nothing)


                Dim iRows As Integer = 1
                Dim bLineText As String = ""
                Dim All As Boolean = True
                For j As Integer = 0 To Article.LongText_Converted.Length - 1
                  bLineText += Article.LongText_Converted.Substring(j, 1)
                  If bLineText.Length = SelectedScale.PrinterLineLength Then
                    ' BLOCK HAS FULL LINE BUT TEXT CAN CONTINUE IN NEXT BLOCK
                    System.Diagnostics.Debug.Print(bLineText & "|  " & iRows & " : " & SelectedScale.PrinterLineLength)
                    bLineText = ""
                    All = False
                    iRows += 1
                  End If

                Next
                If All Then
                  ' FOR 20x2 CONTAINS TEXT THAT DONT USE TWO LINES
                  System.Diagnostics.Debug.Print(bLineText & "|< " & iRows & " : " & SelectedScale.PrinterLineLength)
                End If


                ' -------------- Dallaza --------------
                AddLongTextToArticleTexts(Article, Article.LongText_Converted, 1, SelectedScale.MaxTextLength_DallazaArgeo, SelectedScale.IngredientsPerPLUCount)

              Else
                ' Neither decoding nor scale blocks apply here, so the unconverted LongText goes
                ' straight to the article texts.
                AddLongTextToArticleTexts(Article, Article.LongText, 1, SelectedScale.MaxTextLength_DallazaArgeo, SelectedScale.IngredientsPerPLUCount)

              End If

            End If

          End If

        Next

        If SelectedScale.TextBlocks_Dallaza.Count > 0 Then

          SelectedScale.Articles.ReAllocateIngredients()
        Else
          SelectedScale.Articles.ReAllocateIngredients()

        End If

        ' Both limit flags were cleared at the start, so only limits reached during this run can
        ' block the write. When either flag is set, nothing is written and 0 is still returned.
        ' The caller must read the flags to learn of the problem.
        If Not SelectedScale.Error_MaxProductsReached And Not SelectedScale.Error_MaxIngredientsReached Then


          PublicVariables.DataStore.UpdateIngredients(SelectedScale)
        End If

      End If

      Return 0  ' OK
    Catch ex As Exception
      mOk = False
      PublicVariables.iLog.SaveErrLog("Application.vb",
                                      "DoMemoryAlocation_Ingredients",
                                      My.Computer.Name,
                                      My.User.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)

      Return -1
    End Try
  End Function

  ''' <summary>
  ''' Article.OK stays False until every block has been handled, so an exception leaves it False.
  ''' The index runs over the scale's block count, so the article's TextBlocks_Dallaza needs at least
  ''' that many entries. Positions holding Nothing are skipped. On success nothing is returned
  ''' explicitly, so the result is the Long default 0.
  ''' </summary>
  Public Function Create_Article_LongText_Blocks(ByRef Scale As cScale, ByRef Article As cArticle) As Long
    Try
      Article.OK = False
      Article.LongText_Blocks = ""
      ' Each pass uses the scale's block at the same index for the line length and line count. The
      ' article's block at that index is the one handed to SplitArticleTextsToLines.
      For Idx As Integer = 0 To Scale.TextBlocks_Dallaza.Count - 1
        ' ---------------------------- Dallaza ----------------------------

        If Not IsNothing(Article.TextBlocks_Dallaza(Idx)) Then
          System.Diagnostics.Debug.Print("BLOCK #" & Idx.ToString & " | " & Scale.TextBlocks_Dallaza(Idx).Name)
          Dim ArticleIngredient As cArticle = Nothing

          ' ---------------------------- Dallaza ----------------------------
          SplitArticleTextsToLines(ArticleIngredient, SelectedScale.MaxTextLength_DallazaArgeo, Scale.TextBlocks_Dallaza(Idx).Printer_LineLength, Scale.TextBlocks_Dallaza(Idx).Printer_LinesCount, True, False, Article.TextBlocks_Dallaza(Idx))
        Else
        End If
      Next

      Article.OK = True

    Catch ex As Exception
      Article.OK = False
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb",
                                      "Create_Article_LongText_Blocks",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)

      Return -1
    End Try
  End Function

  ''' <summary>
  ''' Works like the family listing with FamilyID 0, but for the given ScaleID. The articles-listed
  ''' event is still raised on SelectedScale, and whether it is raised depends on SelectedScale's
  ''' type, not on the scale that was listed.
  ''' </summary>
  Public Function ListArticles_Scale(ByVal LV As ListView, ByVal ScaleID As Long) As Long
    Try
      PublicVariables.DataStore.ListArticles_Scale(LV, ScaleID)
      ListArticles_Scale = 0

      If SelectedScale.Type = cScale.ScaleType.DallazaArgeo Then
        SelectedScale.DoRaiseEvent_ArticlesListed()
      End If

    Catch ex As Exception
      PublicVariables.iLog.SaveErrLog("cScale.vb",
                                      "ListArticles_Scale",
                                      My.Computer.Name,
                                      PublicVariables.AppUser.Name,
                                      "0",
                                      "0",
                                      ex.Source,
                                      ex.Message,
                                      Nothing)
      Return -1


    End Try
  End Function


#End Region

End Class
