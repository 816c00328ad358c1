' Adds, updates, deletes and lists the shops, sections, scales and families held in the in-memory
' shop tree (mShops, keyed by Id strings) and in DataStore, and sends a scale's labels. Each
' method works from the current selection (mSelectedShop, mSelectedSection, mSelectedScale) or a
' passed Id, reports the outcome through the shared mOk flag, and returns 0 whenever no exception
' was raised. A store or object call runs first, and the tree is changed only when that call
' reports OK. Exceptions are logged through iLog, set mOk to False where the method sets it, and
' give -1.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Partial Public Class cApplication





#Region " Delete Shop "
    '********************************************************************************************
    '*  Description: Delete actual shop
    '*  
    '*  Requires:
    '*     ShopID
    '*             
    '*  Returns:   0 : No error
    '*            >0 : as per MessageId of cMUI class
    '*            <0 : Unexpected error returned by VB
    '*  
    '********************************************************************************************
    Public Function DeleteShop(ShopID As Int64) As Long
        Try
            frmMain.Cursor = Cursors.WaitCursor
            ' A new object takes the shop to delete, so that the tree's shops keep their own.
            mShop = New cShop
            ' Only the Id is set before the prompt below shows mShop.Name, so the confirmation
            ' text depends on this assignment having filled the name.
            mShop.Id = ShopID
            ' Prompt text and caption come from the MUI text table by message id; the shop name is
            ' appended on a new line.
            Dim _Answer As MsgBoxResult = MsgBox(EpCom.MUI.UiText(1269) & vbNewLine & mShop.Name & " ?", MsgBoxStyle.YesNo, EpCom.MUI.UiText(1001))
            If (_Answer = MsgBoxResult.Yes) Then
                ' The store marks the outcome on mShop itself, which is why mOk is read from
                ' mShop.OK right after.
                DataStore.DeleteShop(mShop)
                mOk = mShop.OK
                If mOk Then
                    ' The tree node is removed only after the store delete succeeded, so screen
                    ' and database stay in step; the lookup key is the Id as text, e.g. 42 becomes
                    ' "42".
                    mShops(mShop.Id.ToString).Node.Remove()
                End If
            End If

            ' 0 only means no exception: when the user answers No, nothing is deleted and mOk
            ' keeps its earlier value, so callers must read mOk.
            Return 0

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "DeleteShop", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            Return -1
        Finally
            ' Runs on every path, including the exception path, so the wait cursor is never left
            ' on the main form.
            frmMain.Cursor = Cursors.Default
        End Try
    End Function


#End Region


#Region " Read article in database "
    '********************************************************************************************
    '*  Description: Read selected article
    '*  
    '*  Requires:
    '*                
    '*              
    '*     
    '*  Returns:   0 : No error
    '*            >0 : as per MessageId of cMUI class
    '*            <0 : Unexpected error returned by VB
    '*  
    '********************************************************************************************
    Public Function ReadArticle() As Long
        Try
            ' Hands the current article selection to the store; on success mOk is not touched, it
            ' is only set False on an exception.
            DataStore.GetArticle(mSelectedArticle)

            Return 0
        Catch ex As Exception
            mOk = False

            iLog.SaveErrLog("cApplication.vb", "ReadArticle", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)

            Return -1
        Finally

        End Try
    End Function

#End Region


#Region " Send all Labels from shop to scale "

    '********************************************************************************************
    '*  Description: Send all Labels from shop to scale 
    '*  
    '*  Requires:
    '*     nothing
    '*             
    '*  Returns:   0 : No error
    '*            >0 : as per MessageId of cMUI class
    '*            <0 : Unexpected error returned by VB
    '*  
    '********************************************************************************************
    Public Function SendAllLabels() As Long
        Try
            Dim _Labels As New cLabels
            ' Labels are read for mSelectedScale, while the sends below go to EpCom.SelectedScale.
            DataStore.GetLabels(mSelectedScale.Id, _Labels)
            ' An empty label list sends nothing and still returns 0; an exception in any send
            ' stops the loop, so later labels are not sent and -1 is returned.
            For Each _Label As cLabel In _Labels
                SendScalesLabelToScale(_Label, EpCom.SelectedScale, "V")
            Next

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "SendAllLabels", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            Return -1
        Finally
        End Try
    End Function

#End Region
#Region " Add scale "
    '********************************************************************************************
    '*  Description: Add new scale in database and RAM
    '*  
    '*  Requires:
    '*     Nothing
    '*             
    '*  Returns:   0 : No error
    '*            >0 : as per MessageId of cMUI class
    '*            <0 : Unexpected error returned by VB
    '*  
    '********************************************************************************************
    Public Function AddScale() As Long
        Try
            mScale = New cScale
            mScale.ShopID = mSelectedShop.Id
            mScale.ShopName = mSelectedShop.Name
            ' Section is assigned from the current selection, so the IP prefix below is set on
            ' that section object.
            mScale.Section = mSelectedSection
            mScale.Section.IPPrefix = mSettings.IpPrefix

            mScale.Action = cScale.Actions.Add
            ' Without mDallaza all three limits are zero; with it, the first two are copied from
            ' it and the per-PLU limit is fixed at 50.
            If Not IsNothing(mDallaza) Then
                mScale.MAXIngredientsCount = mDallaza.MAX_IngredientsCount
                mScale.MAXProductsCount = mDallaza.MAX_ProductsCount
                mScale.MAXIngredientsPerPLUCount = 50
            Else
                mScale.MAXIngredientsCount = 0
                mScale.MAXProductsCount = 0
                mScale.MAXIngredientsPerPLUCount = 0
            End If

            mScale.Add()
            ' Reset right after Add so the scale is not left marked for adding when it is used
            ' later.
            mScale.Action = cScale.Actions.None
            mOk = mScale.OK
            If mOk Then

                ' The scale joins the tree under its shop key and section key only after Add
                ' reported OK.
                mShops(mScale.ShopID.ToString).Sections(mScale.Section.Id.ToString).Scales.Add(mScale)

                ' Every new scale gets a default family number 0 named "NONE", stored first and
                ' then added to the scale's family list in the tree.
                mFamily = New cFamily
                mFamily.Number = 0
                mFamily.Name = "NONE"

                mFamily.ShopID = mSelectedShop.Id
                mFamily.Scale = mScale

                DataStore.AddFamily(mFamily)
                ' If the family fails, mOk turns False although the scale already sits in the
                ' store and the tree.
                mOk = mFamily.OK
                If mOk Then
                    mShops(mFamily.ShopID.ToString).Sections(mFamily.Scale.Section.Id.ToString).Scales(mFamily.Scale.Id.ToString).Families.Add(mFamily)
                End If

            End If
            ' Returns 0 whether or not mOk ended True.
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "AddScale", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)

            Return -1
        Finally

        End Try
    End Function

#End Region


#Region " List scaless in a section "
    '********************************************************************************************
    '*  Description: List all scales in a section
    '*  
    '*  Requires:
    '*     Optional
    '*             
    '*  Returns:   0 : No error
    '*            >0 : as per MessageId of cMUI class
    '*            <0 : Unexpected error returned by VB
    '*  
    '********************************************************************************************
    Public Function ListScales(LV As ListView) As Long
        Try
            ' Fills the given ListView with the scales of the selected section; mOk is not changed
            ' here.
            DataStore.ListScales(LV, mSelectedSection.Id)
            Return 0
        Catch ex As Exception

            iLog.SaveErrLog("cScale.vb", "ListScales", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)

            Return -1
        Finally

        End Try
    End Function

#End Region

#Region " Update scale "
    '********************************************************************************************
    '*  Description: Update existing scale in database and RAM
    '*  
    '*  Requires:
    '*     Nothing
    '*             
    '*  Returns:   0 : No error
    '*            >0 : as per MessageId of cMUI class
    '*            <0 : Unexpected error returned by VB
    '*  
    '********************************************************************************************
    Public Function UpdateScale() As Long
        Try
            ' The tree scale is found by shop, section and scale Id keys, and Update runs on that
            ' object before anything is written.
            mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales(mSelectedScale.Id.ToString).Update()
            If mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales(mSelectedScale.Id.ToString).OK Then
                ' The store is written only when the tree scale reports OK after its update.
                DataStore.UpdateScale(mShops(mSelectedShop.Id.ToString).Sections(mSelectedSection.Id.ToString).Scales(mSelectedScale.Id.ToString))
                ' Reloads the selection from the store, so later calls see the saved scale. The
                ' selection stays apart from the tree's scale: a row chosen later loads into it.
                mSelectedScale.Id = mSelectedScale.Id
                mOk = True
            Else
                ' A failed update still returns 0; only mOk tells the caller.
                mOk = False
            End If
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "UpdateScale", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            Return -1
        Finally

        End Try
    End Function

#End Region

#Region " AddSection "
    '********************************************************************************************
    '*  Description: Add new section
    '*  
    '*  Requires:
    '*     Nothing
    '*             
    '*  Returns:   0 : No error
    '*            >0 : as per MessageId of cMUI class
    '*            <0 : Unexpected error returned by VB
    '*  
    '********************************************************************************************
    Public Function AddSection() As Long
        Try
            mSection = New cSection
            ' The section takes the IP prefix from settings before Add.
            mSection.IPPrefix = mSettings.IpPrefix

            mSection.ShopId = mSelectedShop.Id
            mSection.ShopName = mSelectedShop.Name

            mSection.Add()
            mOk = mSection.OK
            If mOk Then

                ' The section enters the tree under its shop key only after its Add reported OK.
                mShops(mSection.ShopId.ToString).Sections.Add(mSection)

                ' Each new section gets one common scale, number 1, addressed with the section's
                ' IP and port.
                mScale = New cScale

                mScale.IsCommonScale = True
                mScale.ShopID = mSection.ShopId
                mScale.ShopName = mSection.ShopName
                ' Section is not assigned here, only its Id, so the new cScale must already hold a
                ' section object.
                mScale.Section.Id = mSection.Id

                mScale.Name = EpCom.MUI.UiText(1322)
                mScale.Number = 1
                mScale.IpAdress = mSection.IP
                mScale.Port = mSection.Port
                ' Slots 1 to 5 of headings and legends are cleared and each font set to 1, then
                ' stored before the scale itself is added.
                mScale.HeadingsLegends(1) = ""
                mScale.HeadingsLegends(2) = ""
                mScale.HeadingsLegends(3) = ""
                mScale.HeadingsLegends(4) = ""
                mScale.HeadingsLegends(5) = ""

                mScale.HeadingsLegends.HeadingFonts(1) = 1
                mScale.HeadingsLegends.HeadingFonts(2) = 1
                mScale.HeadingsLegends.HeadingFonts(3) = 1
                mScale.HeadingsLegends.HeadingFonts(4) = 1
                mScale.HeadingsLegends.HeadingFonts(5) = 1

                mScale.HeadingsLegends.Legends(1) = ""
                mScale.HeadingsLegends.Legends(2) = ""
                mScale.HeadingsLegends.Legends(3) = ""
                mScale.HeadingsLegends.Legends(4) = ""
                mScale.HeadingsLegends.Legends(5) = ""

                mScale.HeadingsLegends.LegendFonts(1) = 1
                mScale.HeadingsLegends.LegendFonts(2) = 1
                mScale.HeadingsLegends.LegendFonts(3) = 1
                mScale.HeadingsLegends.LegendFonts(4) = 1
                mScale.HeadingsLegends.LegendFonts(5) = 1

                DataStore.UpdateHeadingsLegends(mScale.HeadingsLegends)

                ' Slot 1 gets 1900 and slots 2 to 5 get 0; the set is stored before the scale is
                ' added.
                mScale.VATs(1) = 1900
                mScale.VATs(2) = 0
                mScale.VATs(3) = 0
                mScale.VATs(4) = 0
                mScale.VATs(5) = 0
                DataStore.UpdateVATs(mScale.VATs)

                ' All ten network and local barcode formats get the same pattern.
                mScale.Barcodes.NetworkSale = "28CCCCCWWWWW"
                mScale.Barcodes.NetworkSuper = "28CCCCCWWWWW"
                mScale.Barcodes.NetworkMix = "28CCCCCWWWWW"
                mScale.Barcodes.NetworkPack1 = "28CCCCCWWWWW"
                mScale.Barcodes.NetworkPack2 = "28CCCCCWWWWW"
                mScale.Barcodes.LocalSale = "28CCCCCWWWWW"
                mScale.Barcodes.LocalSuper = "28CCCCCWWWWW"
                mScale.Barcodes.LocalMix = "28CCCCCWWWWW"
                mScale.Barcodes.LocalPack1 = "28CCCCCWWWWW"
                mScale.Barcodes.LocalPack2 = "28CCCCCWWWWW"

                DataStore.UpdateBarcodes(mScale.Barcodes)

                ' The scale is added through the store here, unlike AddScale which calls the
                ' scale's own Add.
                DataStore.AddScale(mScale)
                mOk = mScale.OK
                If mOk Then
                    mShops(mSection.ShopId.ToString).Sections(mSection.Id.ToString).Scales.Add(mScale)

                    ' The default family here is named "Nezaradene", not "NONE" as in AddScale.
                    mFamily = New cFamily
                    mFamily.Number = 0
                    mFamily.Name = "Nezaradene"
                    mFamily.ShopID = mScale.ShopID
                    mFamily.Scale = mScale
                    DataStore.AddFamily(mFamily)
                    ' A failed family leaves the section and scale in place but sets mOk False.
                    mOk = mFamily.OK
                    If mOk Then
                        mShops(mFamily.ShopID.ToString).Sections(mFamily.Scale.Section.Id.ToString).Scales(mFamily.Scale.Id.ToString).Families.Add(mFamily)
                    End If
                End If

            End If
            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "AddSection", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)

            Return -1
        Finally

        End Try
    End Function

#End Region

End Class
