' Works on the current selection of shop, section, scale and family. It fills ListViews from
' DataStore, creates shops, labels and families, and saves edits to sections, shops, families,
' barcodes, tares and labels. Saves find the cached object in the nested mShops collections, keyed
' by the string form of each selected Id. Edits follow one order: the object's own Update or Add
' runs first, its OK flag decides whether DataStore is called, and mOk records the outcome for the
' caller. Every method logs an exception through iLog and returns -1 for it.
Imports Pelbenix.Sw.Sms.PublicVariables
Imports ElbeNix

Partial Public Class cApplication

    ''' <summary>
    ''' Creates a shop through cShop.Add and stores it in mShops only when its OK flag is set; mShop
    ''' holds the new object either way. The result is 0 unless an exception occurs, so mOk, not the
    ''' return value, tells whether the shop was accepted.
    ''' </summary>
    Public Function AddShop() As Long
        Try
            mShop = New cShop
            mShop.Add()
            mOk = mShop.OK
            If mOk Then
                mShops.Add(mShop)
            End If
        Catch ex As Exception
            mOk = False
            ' Each handler logs the machine name and the current user's name with the exception's
            ' source and message; the two "0" arguments and the trailing Nothing are passed
            ' unchanged in every handler.
            iLog.SaveErrLog("cApplication.vb", _
                         "AddSection", _
                         My.Computer.Name, _
                         CStr(AppUser.Name), _
                         "0", _
                         "0", _
                         ex.Source, _
                         ex.Message, _
                         Nothing)
            ' Return -1 stores -1 as the function's result before Finally runs, so the Finally
            ' check sees it and leaves it in place.
            Return -1
        Finally
            ' Any other result, including the default 0, is set to 0. The result is therefore -1
            ' after an exception and 0 otherwise.
            If AddShop <> -1 Then AddShop = 0
        End Try
    End Function

    ''' <summary>
    ''' Hands the ListView to DataStore to fill with shops. It reads no selection, so it can run
    ''' before a shop is chosen.
    ''' </summary>
    Public Function ListShops(ByVal LV As ListView) As Long
        Try
            DataStore.ListShops(LV)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListShops", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListShops <> -1 Then ListShops = 0
        End Try
    End Function

    ''' <summary>
    ''' The scoped list methods pass the selected shop, section and scale Ids together, so all three
    ''' selections must be set before they are called.
    ''' </summary>
    Public Function ListBarcodes(ByVal LV As ListView) As Long
        Try
            DataStore.ListBarcodes(LV, mSelectedShop.Id, mSelectedSection.Id, mSelectedScale.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListBarcodes", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListBarcodes <> -1 Then ListBarcodes = 0
        End Try
    End Function

    ''' <summary>
    ''' Uses the same shop, section and scale scoping as ListBarcodes.
    ''' </summary>
    Public Function ListTares(ByVal LV As ListView) As Long
        Try
            DataStore.ListTares(LV, mSelectedShop.Id, mSelectedSection.Id, mSelectedScale.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cApplication.vb", _
                            "ListTares", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListTares <> -1 Then ListTares = 0
        End Try
    End Function

    ''' <summary>
    ''' Calls DataStore.ListVats, scoped by the three selected Ids.
    ''' </summary>
    Public Function ListVATs(ByVal LV As ListView) As Long
        Try
            DataStore.ListVats(LV, mSelectedShop.Id, mSelectedSection.Id, mSelectedScale.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListVATs", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListVATs <> -1 Then ListVATs = 0
        End Try
    End Function

    Public Function ListOffers(ByVal LV As ListView) As Long
        Try
            DataStore.ListOffers(LV, mSelectedShop.Id, mSelectedSection.Id, mSelectedScale.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListOffers", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListOffers <> -1 Then ListOffers = 0
        End Try
    End Function

    Public Function ListCustomers(ByVal LV As ListView) As Long
        Try
            DataStore.ListCustomers(LV, mSelectedShop.Id, mSelectedSection.Id, mSelectedScale.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListCustomers", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListCustomers <> -1 Then ListCustomers = 0
        End Try
    End Function

    Public Function ListTraceability(ByVal LV As ListView) As Long
        Try
            DataStore.ListTraceability(LV, mSelectedShop.Id, mSelectedSection.Id, mSelectedScale.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListTraceability", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListTraceability <> -1 Then ListTraceability = 0
        End Try
    End Function

    Public Function ListHeadingsLegends(ByVal LV As ListView) As Long
        Try
            DataStore.ListHeadingsLegends(LV, mSelectedShop.Id, mSelectedSection.Id, mSelectedScale.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListHeadingsLegends", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListHeadingsLegends <> -1 Then ListHeadingsLegends = 0
        End Try
    End Function

    Public Function ListFreeTexts(ByVal LV As ListView) As Long
        Try
            DataStore.ListFreeTexts(LV, mSelectedShop.Id, mSelectedSection.Id, mSelectedScale.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListFreeTexts", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListFreeTexts <> -1 Then ListFreeTexts = 0
        End Try
    End Function

    Public Function ListLabels(ByVal LV As ListView) As Long
        Try
            ' Labels are listed by the selected scale alone; the shop and section selections are
            ' not read.
            DataStore.ListLabels(LV, mSelectedScale.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListLabels", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListLabels <> -1 Then ListLabels = 0
        End Try
    End Function

    Public Function ListSections(ByVal LV As ListView) As Long
        Try
            ' Sections depend only on the selected shop, so this can run once a shop is chosen,
            ' before any section or scale.
            DataStore.ListSections(LV, mSelectedShop.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListSections", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListSections <> -1 Then ListSections = 0
        End Try
    End Function

    ''' <summary>
    ''' Saves the selected section. The cached copy in mShops takes the current shop's Id and name,
    ''' validates itself with Update, and only then is written through DataStore. mOk reports
    ''' whether Update accepted it; the return value is only 0 or -1.
    ''' </summary>
    Public Function UpdateSection() As Long

        Try
            ' The shop fields are set on the cached section before Update, so the saved record
            ' points at the shop now selected.
            With mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString)
                .ShopId = mSelectedShop.Id
                .ShopName = mSelectedShop.Name
            End With
            mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Update()
            ' A section whose Update leaves OK false is not written, and mOk becomes False.
            If mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).OK Then
                DataStore.UpdateSection(mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString))
                ' Reloads the selection from the store, so later calls see the saved section; it
                ' stays apart from the tree's section, which a row chosen later must not change.
                mSelectedSection.Id = mSelectedSection.Id
                mOk = True
            Else
                mOk = False
            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", _
                            "UpdateSection", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If UpdateSection <> -1 Then UpdateSection = 0
        End Try
    End Function

    ''' <summary>
    ''' Saves the selected shop. The cached shop validates itself with Update, and the same object
    ''' is passed to DataStore only when its OK flag is set.
    ''' </summary>
    Public Function UpdateShop() As Long
        Try
            mShops(mSelectedShop.Id.ToString).Update()
            If mShops(mSelectedShop.Id.ToString).OK Then
                DataStore.UpdateShop(mShops(mSelectedShop.Id.ToString))
                ' Reloads the selection from the store after a successful save; it stays apart
                ' from the tree's shop, which a row chosen later must not change.
                mSelectedShop.Id = mSelectedShop.Id
                mOk = True
            Else
                mOk = False
            End If
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", _
                            "UpdateShop", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If UpdateShop <> -1 Then UpdateShop = 0
        End Try
    End Function

    ''' <summary>
    ''' Creates a label for the selected scale through a fresh cArticle's Label; mArticle is
    ''' replaced on every call.
    ''' </summary>
    Public Function AddLabel() As Long
        Try
            mArticle = New cArticle
            mArticle.Label.Add(mSelectedScale.Id)
            mOk = mArticle.Label.OK

            If mOk Then
                ' Only Pelravio scales open the new label for editing right away. For other types,
                ' the new label is just added.
                If mSelectedScale.Type = cScale.ScaleType.Pelravio Then
                    ' UpdateLabel replaces mLabel and raises LabelEditing; its return value is not
                    ' checked here.
                    UpdateLabel(mArticle.Label.Id)
                End If
                ' mOk is set to True after the Pelravio branch, whatever UpdateLabel left in it,
                ' so here it reflects only the Label.Add outcome.
                mOk = True
            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", _
                            "AddLabel", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If AddLabel <> -1 Then AddLabel = 0
        End Try
    End Function


    ''' <summary>
    ''' Asks DataStore to create the default Pelravio labels for the selected scale; the scale type
    ''' is not checked here. mOk is copied from DataStore.OK afterwards.
    ''' </summary>
    Public Function AddDefaultLabels() As Long
        Try
            DataStore.CreateDefaultLabelsPelravio(mSelectedScale.Id)
            mOk = DataStore.OK
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", _
                            "AddDefaultLabels", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If AddDefaultLabels <> -1 Then AddDefaultLabels = 0
        End Try
    End Function

    ''' <summary>
    ''' Unlike the other methods, this returns the new family's Id on success. It returns 0 when Add
    ''' leaves OK false, because the empty Finally does not change the result, and -1 after an
    ''' exception. Example: a family that ends up with Id 42 after Add makes the function return 42.
    ''' </summary>
    Public Function AddFamily(Optional ByVal ExternalFamily As cFamily = Nothing) As Long
        Try

            ' Without an external family, a new cFamily is filled in the family dialog; an external
            ' family is stored as it is.
            If IsNothing(ExternalFamily) Then
                mFamily = New cFamily
            Else
                mFamily = ExternalFamily
                ' An external family is marked OK before Add; the value Add leaves in OK is the
                ' one that counts.
                mFamily.OK = True
            End If
            mFamily.ShopID = mSelectedShop.Id
            ' Section is set through mFamily.Scale, after that property has been pointed at the
            ' selected scale.
            mFamily.Scale = mSelectedScale
            mFamily.Scale.Section = mSelectedSection

            ' _Invalid starts False and is passed only for an external family; its value is not
            ' read after Add.
            Dim _Invalid As Boolean = False
            If Not IsNothing(ExternalFamily) Then
                mFamily.Add(_Invalid)
            Else
                mFamily.Add()
            End If
            mOk = mFamily.OK
            If mOk Then
                ' The family is stored under the shop, section and scale Ids just copied onto it,
                ' which are those of the current selection.
                mShops(mFamily.ShopID.ToString).Sections(mFamily.Scale.Section.Id.ToString).Scales(mFamily.Scale.Id.ToString).Families.Add(mFamily)
                Return mFamily.Id
            End If
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", _
                            "AddFamily", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
        End Try
    End Function

    Public Function ListFamilies(ByVal LV As ListView) As Long
        Try
            DataStore.ListFamilies(LV, mSelectedScale.Id)
        Catch ex As Exception
            iLog.SaveErrLog("cScale.vb", _
                            "ListFamilies", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If ListFamilies <> -1 Then ListFamilies = 0
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 at once, without touching mOk, when the selected family's Number is 0. Otherwise
    ''' it saves the cached family once Update accepts it.
    ''' </summary>
    Public Function UpdateFamily() As Long
        If mSelectedFamily.Number = 0 Then
            Exit Function
        End If

        Try
            ' The cached family's scale takes the selected scale's Number, Name and Id before
            ' Update, so the saved family refers to that scale.
            With mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales(mSelectedScale.Id.ToString).Families(mSelectedFamily.Id.ToString).Scale
                .Number = mSelectedScale.Number
                .Name = mSelectedScale.Name
                .Id = mSelectedScale.Id
            End With

            mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales(mSelectedScale.Id.ToString).Families(mSelectedFamily.Id.ToString).Update()
            If mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales(mSelectedScale.Id.ToString).Families(mSelectedFamily.Id.ToString).OK Then
                ' The cached family that passed Update is the object handed to DataStore.
                DataStore.UpdateFamily(mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales(mSelectedScale.Id.ToString).Families(mSelectedFamily.Id.ToString))
                ' After a successful save, the selection is reloaded from the store; it stays
                ' apart from the tree's family.
                mSelectedFamily.Id = mSelectedFamily.Id
                mOk = True
            Else
                mOk = False
            End If
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", _
                            "UpdateFamily", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If UpdateFamily <> -1 Then UpdateFamily = 0
        End Try
    End Function

    ''' <summary>
    ''' Reuses the mBarcodes object. Only the Id comes from the caller; the shop, section and scale
    ''' Ids and names come from the current selection. Update runs first, and DataStore is called
    ''' only if it sets OK.
    ''' </summary>
    Public Function UpdateBarcodes(ByVal BarcodesID As Long) As Long
        Try

            mBarcodes.Id = BarcodesID
            mBarcodes.ShopID = mSelectedShop.Id
            mBarcodes.SectionID = mSelectedSection.Id
            mBarcodes.ScaleID = mSelectedScale.Id
            mBarcodes.ShopName = mSelectedShop.Name
            mBarcodes.SectionName = mSelectedSection.Name
            mBarcodes.ScaleName = mSelectedScale.Name
            mBarcodes.Update()

            mOk = mBarcodes.OK
            If mOk Then
                DataStore.UpdateBarcodes(mBarcodes)
                ' mOk is read again from mBarcodes.OK after the store call, so the caller sees the
                ' flag as it stands after saving.
                mOk = mBarcodes.OK
            Else
            End If
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", _
                            "UpdateBarcodes", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If UpdateBarcodes <> -1 Then UpdateBarcodes = 0
        End Try
    End Function

    ''' <summary>
    ''' Loads one label of the selected scale by Id, then saves it or opens it depending on the
    ''' scale type. Afterwards mLabel holds that label for later calls such as
    ''' DisplayArticleOnLabel, even for scale types that take no action.
    ''' </summary>
    Public Function UpdateLabel(ByVal LabelID As Long) As Long
        Try

            ' Id and ScaleId must be set before GetLabel, which loads the label from the store
            ' into a fresh mLabel, so no field of the label opened before carries over.
            mLabel = New cLabel
            mLabel.Id = LabelID
            mLabel.ScaleId = mSelectedScale.Id
            DataStore.GetLabel(mLabel)

            ' Scale types other than EuroScale and Pelravio fall through with no action and mOk
            ' unchanged.
            Select Case mSelectedScale.Type
                Case cScale.ScaleType.EuroScale
                    ' For EuroScale the label is checked by Update and written only when OK, the
                    ' same pattern as barcodes and tares.
                    mLabel.Update()
                    mOk = mLabel.OK
                    If mOk Then
                        DataStore.UpdateLabel(mLabel)
                        mOk = mLabel.OK
                    Else
                    End If
                Case cScale.ScaleType.Pelravio
                    ' The flag is raised before Edit starts. The Pelravio branch does not set mOk.
                    LabelEditing = True
                    mLabel.Edit()
            End Select

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", _
                            "UpdateLabel", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If UpdateLabel <> -1 Then UpdateLabel = 0
        End Try
    End Function

    ''' <summary>
    ''' Shows the selected article's data on the label held in mLabel, so a label must be loaded
    ''' first, for example by UpdateLabel. A successful call leaves mOk unchanged; only an exception
    ''' sets it False.
    ''' </summary>
    Public Function DisplayArticleOnLabel() As Long
        Try
            mLabel.DisplayArticleData(mSelectedArticle)

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", _
                            "DisplayArticleOnLabel", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If DisplayArticleOnLabel <> -1 Then DisplayArticleOnLabel = 0
        End Try
    End Function

    ''' <summary>
    ''' Follows the UpdateBarcodes pattern on the reused mTares object: the caller supplies the Id,
    ''' and the selection supplies the shop, section and scale Ids and names.
    ''' </summary>
    Public Function UpdateTares(ByVal TaresID As Long) As Long
        Try

            mTares.Id = TaresID
            mTares.ShopID = mSelectedShop.Id
            mTares.SectionID = mSelectedSection.Id
            mTares.ScaleID = mSelectedScale.Id
            mTares.ShopName = mSelectedShop.Name
            mTares.SectionName = mSelectedSection.Name
            mTares.ScaleName = mSelectedScale.Name
            mTares.Update()

            mOk = mTares.OK
            If mOk Then
                DataStore.UpdateTares(mTares)
                ' As with barcodes, mOk is taken again from mTares.OK after DataStore.UpdateTares.
                mOk = mTares.OK
            Else
            End If
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", _
                            "UpdateTares", _
                            My.Computer.Name, _
                            CStr(AppUser.Name), _
                            "0", _
                            "0", _
                            ex.Source, _
                            ex.Message, _
                            Nothing)
            Return -1
        Finally
            If UpdateTares <> -1 Then UpdateTares = 0
        End Try
    End Function


End Class
