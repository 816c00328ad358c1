' Pushes edits of VAT rates, offers, customers, headings/legends and free texts into
' PublicVariables.DataStore, each stamped with the currently selected shop, section and scale. It
' also sends PLU, customer and traceability data from DataStore to scales. The two SendTo* methods
' pick target scales in the selected shop and section and call the per-category send methods for
' each one. With CommonData, the data is read for the section's common scale instead of each
' target. The shared SendingNow flag stops a send from starting while another is marked in
' progress, and the shared mOk carries each step's outcome, since the return values only tell a
' caught exception (-1) apart from everything else (0).
Imports Pelbenix.Sw.Bdo
Imports Pelbenix.Sw.Sdo
Partial Public Class cApplication

#Region "Updates. Spased to other files"

  ''' <summary>
  ''' Copies the selection context onto mVATs and lets mVATs.Update() run; only when its OK is True
  ''' is the object written to DataStore. A failed Update still returns 0, so callers must check mOk
  ''' to know whether anything was stored.
  ''' </summary>
  Public Function UpdateVATs(ByVal VATsID As Int64) As Int64
    Try
      mVATs.Id = VATsID
      mVATs.ShopID = mSelectedShop.Id
      mVATs.SectionID = mSelectedSection.Id
      mVATs.ScaleID = mSelectedScale.Id
      mVATs.ShopName = mSelectedShop.Name
      mVATs.SectionName = mSelectedSection.Name
      mVATs.ScaleName = mSelectedScale.Name
      mVATs.Update()
      mOk = mVATs.OK
      If mOk Then
        ' OK is read again after the DataStore call, so mOk reflects the object's state after the
        ' write as well as after Update().
        PublicVariables.DataStore.UpdateVATs(mVATs)
        mOk = mVATs.OK
      Else
      End If
    Catch ex As Exception
      Dim e As Exception
      e = ex
      ' Logs file, method, machine, user, source and message, then clears mOk so the Finally below
      ' leaves the -1 result untouched.
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb", "UpdateVATs", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      e = Nothing
      Return -1L
    Finally
      ' When mOk is False and no exception occurred, the result stays at the Int64 default of 0.
      If mOk Then UpdateVATs = 0L
    End Try
  End Function

  ''' <summary>
  ''' Same flow as UpdateVATs, applied to mOffers and DataStore.UpdateOffers; a False OK after
  ''' Update() skips the store call and still returns 0.
  ''' </summary>
  Public Function UpdateOffers(ByVal OffersID As Int64) As Int64
    Try
      mOffers.Id = OffersID
      mOffers.ShopID = mSelectedShop.Id
      mOffers.SectionID = mSelectedSection.Id
      mOffers.ScaleID = mSelectedScale.Id
      mOffers.ShopName = mSelectedShop.Name
      mOffers.SectionName = mSelectedSection.Name
      mOffers.ScaleName = mSelectedScale.Name
      mOffers.Update()
      mOk = mOffers.OK
      If mOk Then
        ' The store call runs only after the object's own Update() reported OK.
        PublicVariables.DataStore.UpdateOffers(mOffers)
        mOk = mOffers.OK
      Else
      End If
    Catch ex As Exception
      Dim e As Exception
      e = ex
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb", "UpdateOffers", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      e = Nothing
      Return -1L
    Finally
      If mOk Then UpdateOffers = 0L
    End Try
  End Function

  ''' <summary>
  ''' Same flow as UpdateVATs, applied to mCustomer; the store method is UpdateCustomers even when
  ''' the Id is new, unlike UpdateFreeTexts.
  ''' </summary>
  Public Function UpdateCustomers(ByVal CustomersID As Int64) As Int64
    Try
      mCustomer.Id = CustomersID
      mCustomer.ShopID = mSelectedShop.Id
      mCustomer.SectionID = mSelectedSection.Id
      mCustomer.ScaleID = mSelectedScale.Id
      mCustomer.ShopName = mSelectedShop.Name
      mCustomer.SectionName = mSelectedSection.Name
      mCustomer.ScaleName = mSelectedScale.Name
      mCustomer.Update()
      mOk = mCustomer.OK
      If mOk Then
        PublicVariables.DataStore.UpdateCustomers(mCustomer)
        mOk = mCustomer.OK
      Else
      End If
    Catch ex As Exception
      Dim e As Exception
      e = ex
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb", "UpdateCustomers", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      e = Nothing
      Return -1L
    Finally
      If mOk Then UpdateCustomers = 0L
    End Try
  End Function

  ''' <summary>
  ''' Same flow as UpdateVATs, applied to mHeadingsLegends and DataStore.UpdateHeadingsLegends.
  ''' </summary>
  Public Function UpdateHeadingsLegends(ByVal HeadingsLegendsID As Int64) As Int64
    Try
      mHeadingsLegends.Id = HeadingsLegendsID
      mHeadingsLegends.ShopID = mSelectedShop.Id
      mHeadingsLegends.SectionID = mSelectedSection.Id
      mHeadingsLegends.ScaleID = mSelectedScale.Id
      mHeadingsLegends.ShopName = mSelectedShop.Name
      mHeadingsLegends.SectionName = mSelectedSection.Name
      mHeadingsLegends.ScaleName = mSelectedScale.Name
      mHeadingsLegends.Update()
      mOk = mHeadingsLegends.OK
      If mOk Then
        PublicVariables.DataStore.UpdateHeadingsLegends(mHeadingsLegends)
        mOk = mHeadingsLegends.OK
      Else
      End If
    Catch ex As Exception
      Dim e As Exception
      e = ex
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb", "UpdateHeadingsLegends", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      e = Nothing
      Return -1L
    Finally
      If mOk Then UpdateHeadingsLegends = 0L
    End Try
  End Function

  ''' <summary>
  ''' Unlike the other updates, this one can insert as well as update, and it has no assignment in
  ''' Finally, so every path except the Catch returns 0.
  ''' </summary>
  Public Function UpdateFreeTexts(ByVal FreeTextsID As Int64) As Int64
    Try

      mFreeTexts.Id = FreeTextsID
      mFreeTexts.ShopID = mSelectedShop.Id
      mFreeTexts.SectionID = mSelectedSection.Id
      mFreeTexts.ScaleID = mSelectedScale.Id
      mFreeTexts.ShopName = mSelectedShop.Name
      mFreeTexts.SectionName = mSelectedSection.Name
      mFreeTexts.ScaleName = mSelectedScale.Name
      mFreeTexts.Update()
      mOk = mFreeTexts.OK
      If mOk Then
        ' The Id as it stands after Update() picks the store call: 0 adds a new record and a
        ' positive Id updates one. A negative Id reaches neither call, yet mOk is still read from
        ' OK.
        If mFreeTexts.Id = 0 Then
          PublicVariables.DataStore.AddFreeTexts(mFreeTexts)
        ElseIf mFreeTexts.Id > 0 Then
          PublicVariables.DataStore.UpdateFreeTexts(mFreeTexts)
        End If
        mOk = mFreeTexts.OK
      Else
      End If
    Catch ex As Exception
      Dim e As Exception
      e = ex
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb", "UpdateFreeTexts", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      e = Nothing
      Return -1L
    Finally
    End Try
  End Function

#End Region

#Region "Sends"

  ''' <summary>
  ''' Sends the chosen categories to every scale in the selected shop and section except the common
  ''' scale. The flags work independently of All, so All=True together with VAT=True sends VATs
  ''' twice to each scale.
  ''' </summary>
  Public Function SendToEveryScale(ByVal All As Boolean, ByVal PLU As PluToSend, ByVal VAT As Boolean, ByVal Barcodes As Boolean, ByVal Offers As Boolean, ByVal Headings As Boolean, ByVal CommonData As Boolean) As Int64
    Dim Scale As cScale
    ' Returns 0 at once if a send is marked in progress. This method never sets SendingNow to True
    ' itself; it only clears it when it finishes.
    If SendingNow Then
      Return 0L
    End If
    Try
      Scale = New cScale
      ' With CommonData, the first scale flagged IsCommonScale becomes mCommonScale, whose Id the
      ' per-category sends use as their data source. If no scale is flagged, mCommonScale keeps
      ' whatever it held before.
      If CommonData Then
        For Each Scale In mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales
          If Scale.IsCommonScale Then
            mCommonScale = New cScale
            mCommonScale = Scale
            Exit For
          End If
        Next
      End If
      ' Shops and sections are looked up by their Id converted to a string, so both selections
      ' must already exist in mShops.
      For Each Scale In mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales
        If Not Scale.IsCommonScale Then
          If All Then
            SendScalesPluToScale(PluToSend.All, CommonData, Scale)
            SendScalesBarcodesToScale(CommonData, Scale)
            SendScalesHeadingsLegendsToScale(CommonData, Scale)
            SendScalesOffersToScale(CommonData, Scale)
            SendScalesVATsToScale(CommonData, Scale)
          End If
          ' PLU is an enum converted to Boolean here, so only a nonzero member gets past this test
          ' into the Select.
          If PLU Then
            Select Case PLU
              Case PluToSend.All
                SendScalesPluToScale(PluToSend.All, CommonData, Scale)
              Case PluToSend.Modified
                SendScalesPluToScale(PluToSend.Modified, CommonData, Scale)
              Case PluToSend.Selected
                SendScalesPluToScale(PluToSend.Selected, CommonData, Scale)
            End Select
          End If
          If VAT Then SendScalesVATsToScale(CommonData, Scale)
          If Barcodes Then SendScalesBarcodesToScale(CommonData, Scale)
          If Headings Then SendScalesHeadingsLegendsToScale(CommonData, Scale)
          If Offers Then SendScalesOffersToScale(CommonData, Scale)

        End If
      Next
      ' SendingNow is cleared here and in the Catch so the next send can start.
      SendingNow = False
    Catch ex As Exception
      SendingNow = False
      Dim e As Exception
      e = ex
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendToEveryScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      e = Nothing
      Return -1L
    Finally
      If mOk Then SendToEveryScale = 0L
    End Try

  End Function

  ''' <summary>
  ''' Same as SendToEveryScale, but the targets are the scales whose Selected is True. The common
  ''' scale is not excluded here, so it also receives data if it is selected.
  ''' </summary>
  Public Function SendToSelectedScales(ByVal All As Boolean, ByVal PLU As PluToSend, ByVal VAT As Boolean, ByVal Barcodes As Boolean, ByVal Offers As Boolean, ByVal Headings As Boolean, ByVal CommonData As Boolean) As Int64
    Dim Scale As cScale
    If SendingNow Then
      Return 0L
    End If
    Try
      Scale = New cScale
      If CommonData Then
        ' The common scale is searched among all scales in the section, whether or not they are
        ' selected.
        For Each Scale In mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales
          If Scale.IsCommonScale Then
            mCommonScale = New cScale
            mCommonScale = Scale
            Exit For
          End If
        Next
      End If
      For Each Scale In mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales
        If Scale.Selected Then
          If All Then
            SendScalesPluToScale(PluToSend.All, CommonData, Scale)
            SendScalesBarcodesToScale(CommonData, Scale)
            SendScalesHeadingsLegendsToScale(CommonData, Scale)
            SendScalesOffersToScale(CommonData, Scale)
            SendScalesVATsToScale(CommonData, Scale)
          End If
          ' This is the same Boolean test on the enum as in SendToEveryScale.
          If PLU Then
            Select Case PLU
              Case PluToSend.All
                SendScalesPluToScale(PluToSend.All, CommonData, Scale)
              Case PluToSend.Modified
                SendScalesPluToScale(PluToSend.Modified, CommonData, Scale)
              Case PluToSend.Selected
                SendScalesPluToScale(PluToSend.Selected, CommonData, Scale)
            End Select
          End If
          If VAT Then SendScalesVATsToScale(CommonData, Scale)
          If Barcodes Then SendScalesBarcodesToScale(CommonData, Scale)
          If Headings Then SendScalesHeadingsLegendsToScale(CommonData, Scale)
          If Offers Then SendScalesOffersToScale(CommonData, Scale)
        End If
      Next
      SendingNow = False
    Catch ex As Exception
      SendingNow = False
      Dim e As Exception
      e = ex
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendToSelectedScales", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      e = Nothing
      Return -1L
    Finally
      If mOk Then SendToSelectedScales = 0L
    End Try

  End Function

  ''' <summary>
  ''' Reads the PLUs for the chosen mode from DataStore (for mCommonScale when CommonData, otherwise
  ''' for Scale) and sets KillAllPlus. It then sends the dataset and, when mOk holds, clears the
  ''' article marks that the mode used.
  ''' </summary>
  Public Function SendScalesPluToScale(ByVal PLUsToSend As PluToSend, ByVal CommonData As Boolean, Scale As cScale) As Int64
    Dim PluData As DataSet
    Dim Start As Date
    If SendingNow Then
      Return 0L
    End If
    Try
      ' The DallazaArgeo ingredient allocation runs before SendingNow is set, so it happens even
      ' when the send is later cancelled.
      If Scale.Type = cScale.ScaleType.DallazaArgeo Then
        DoMemoryAlocation_Ingredients(PLUsToSend)
      End If
      ' Marks the send as in progress; any nested call to a send method returns 0 until the
      ' cleanup below clears the flag.
      SendingNow = True
      PluData = New DataSet
      If CommonData Then
        ' In CommonData mode, mCommonScale must already have been set, as the SendTo* methods do;
        ' otherwise the exception lands in the Catch.
        PublicVariables.DataStore.GetScalesPLUsToSend(PluData, mSelectedShop.Id, mCommonScale.Id, PLUsToSend)
      Else
        PublicVariables.DataStore.GetScalesPLUsToSend(PluData, mSelectedShop.Id, Scale.Id, PLUsToSend)
      End If
      ' For scales that are not DallazaArgeo, a full send clears the scale and a partial send keeps
      ' its PLUs. DallazaArgeo always asks the user.
      If PLUsToSend = PluToSend.All Then
        If Scale.Type = cScale.ScaleType.DallazaArgeo Then
          Select Case MsgBox("Odporúča sa zmazať PLU vo váhe pred odosielaním." & Chr(13) & Chr(10) & "Zmazať teraz ?", vbYesNoCancel, "Zmazanie")
            Case MsgBoxResult.Yes
              KillAllPlus = True
            Case MsgBoxResult.No
              KillAllPlus = False
            Case MsgBoxResult.Cancel
              KillAllPlus = False
              ' Cancel stops before any data is sent: SendingNow is cleared and the function
              ' returns 0, like a success, leaving mOk as it was.
              SendingNow = False
              Exit Function
          End Select
        Else
          KillAllPlus = True
        End If
      Else
        If Scale.Type = cScale.ScaleType.DallazaArgeo Then
          Select Case MsgBox("Odporúča sa zmazať PLU vo váhe pred odosielaním." & Chr(13) & Chr(10) & "Zmazať teraz ?", vbYesNoCancel, "Zmazanie")
            Case MsgBoxResult.Yes
              KillAllPlus = True
            Case MsgBoxResult.No
              KillAllPlus = False
            Case MsgBoxResult.Cancel
              KillAllPlus = False
              SendingNow = False
              Exit Function
          End Select
        Else
          KillAllPlus = False
        End If
      End If
      Start = Now
      ' The value of mOk after this call decides whether the marks below are reset.
      SendPluDatasetToScale(PluData, Scale)
      If mOk Then
        ' Example: on a scale that is not DallazaArgeo, a Selected send resets only the shop's
        ' selected marks, a Modified send only the modified marks, and an All send neither. On
        ' DallazaArgeo, a Modified send resets the modified marks twice.
        If PLUsToSend = PluToSend.Modified Then
          PublicVariables.DataStore.ResetModifiedArticles(mSelectedShop.Id)
        End If
        ' For DallazaArgeo the selected marks are kept, but the modified marks are cleared whatever
        ' the send mode.
        If (Scale.Type = cScale.ScaleType.DallazaArgeo) = False Then
          If PLUsToSend = PluToSend.Selected Then
            PublicVariables.DataStore.ResetSelectedArticles(mSelectedShop.Id)
          End If
        End If
        If Scale.Type = cScale.ScaleType.DallazaArgeo Then
          PublicVariables.DataStore.ResetModifiedArticles(mSelectedShop.Id)
        End If
      Else
      End If
      ' This cleanup runs whether mOk is True or False and expects SendPluProgressBar to exist. If
      ' it is Nothing, the exception goes to the Catch, which still clears SendingNow and restores
      ' the default cursor.
      SendPluProgressBar.Visible = False
      SendPluProgressBar.Dispose()
      SendPluProgressBar = Nothing
      frmMain.tsslblStatus.Text = ""
      SendingNow = False
    Catch ex As Exception
      SendingNow = False
      frmMain.Cursor = Cursors.Default
      Dim e As Exception
      e = ex
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendScalesPluToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      e = Nothing
      Return -1L
    Finally
      If mOk Then SendScalesPluToScale = 0L
    End Try


  End Function

  ''' <summary>
  ''' Customer counterpart of SendScalesPluToScale, with no scale-type check and no prompt. After a
  ''' successful send in Modified or Selected mode, that mark is cleared for the whole selected
  ''' shop.
  ''' </summary>
  Public Function SendScalesCustomersToScale(ByVal CustomerToSend As PluToSend, ByVal CommonData As Boolean, ByVal Scale As cScale) As Int64
    Dim CustomerData As DataSet
    Dim Start As Date
    If SendingNow Then
      Return 0L
    End If
    Try
      ' SendingNow is set before the data is read, so the Catch must clear it on any failure.
      SendingNow = True

      CustomerData = New DataSet
      If CommonData Then
        PublicVariables.DataStore.GetScalesCustomersToSend(CustomerData, mSelectedShop.Id, mCommonScale.Id, CustomerToSend)
      Else
        PublicVariables.DataStore.GetScalesCustomersToSend(CustomerData, mSelectedShop.Id, Scale.Id, CustomerToSend)
      End If
      Start = Now
      SendCustomerDatasetToScale(CustomerData, Scale)
      ' An All send resets neither mark.
      If mOk Then
        If CustomerToSend = PluToSend.Modified Then
          PublicVariables.DataStore.ResetModifiedCustomers(mSelectedShop.Id)
        End If
        If CustomerToSend = PluToSend.Selected Then
          PublicVariables.DataStore.ResetSelectedCustomers(mSelectedShop.Id)
        End If
      Else
      End If
      ' This is the same shared progress-bar cleanup as in the PLU send, whatever the outcome.
      SendPluProgressBar.Visible = False
      SendPluProgressBar.Dispose()
      SendPluProgressBar = Nothing
      frmMain.tsslblStatus.Text = ""
      SendingNow = False
    Catch ex As Exception
      SendingNow = False
      frmMain.Cursor = Cursors.Default
      Dim e As Exception
      e = ex
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendScalesCustomersToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      e = Nothing
      Return -1L
    Finally
      If mOk Then SendScalesCustomersToScale = 0L
    End Try


  End Function

  ''' <summary>
  ''' Traceability counterpart; only Selected mode clears marks after a successful send. With no
  ''' assignment in Finally, the result is 0 on every path except the Catch.
  ''' </summary>
  Public Function SendScalesTraceabilityToScale(ByVal TraceabilityToSend As PluToSend, ByVal CommonData As Boolean, ByVal Scale As cScale) As Int64
    Dim TraceabilityData As DataSet
    Dim Start As Date
    If SendingNow Then
      Return 0L
    End If
    Try
      SendingNow = True

      TraceabilityData = New DataSet
      If CommonData Then
        PublicVariables.DataStore.GetScalesTraceabilityToSend(TraceabilityData, mSelectedShop.Id, mCommonScale.Id, TraceabilityToSend)
      Else
        PublicVariables.DataStore.GetScalesTraceabilityToSend(TraceabilityData, mSelectedShop.Id, Scale.Id, TraceabilityToSend)
      End If
      Start = Now
      SendTraceabiltyDatasetToScale(TraceabilityData, Scale)
      If mOk Then
        If TraceabilityToSend = PluToSend.Selected Then
          ' The reset is keyed by mSelectedScale.Id, not by the target Scale or the shop, so
          ' sending to a scale other than the selected one clears the selected scale's marks.
          PublicVariables.DataStore.ResetSelectedTraceability(mSelectedScale.Id)
        End If
      Else
      End If
      ' The cleanup and the flag reset match the other send methods, so a later send is not
      ' blocked.
      SendPluProgressBar.Visible = False
      SendPluProgressBar.Dispose()
      SendPluProgressBar = Nothing
      frmMain.tsslblStatus.Text = ""
      SendingNow = False
    Catch ex As Exception
      SendingNow = False
      frmMain.Cursor = Cursors.Default
      Dim e As Exception
      e = ex
      mOk = False
      PublicVariables.iLog.SaveErrLog("cApplication.vb", "SendScalesTraceabilityToScale", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
      e = Nothing
      Return -1L
    Finally
    End Try


  End Function
#End Region

End Class
