Partial Public Class cApplication

#Region " Create demo shop "
    '********************************************************************************************
    '*  Description: Creates a demo shop: the shop that a new database gets (CreateDefaultData:
    '*               a section, a Pelravio scale with its labels and a Euroscale, each scale with
    '*               its family 0), then builds the navigator tree again so that it shows it
    '*  
    '*  Requires:
    '*     Nothing
    '*             
    '*  Returns:   0 : No error
    '*            <0 : Unexpected error returned by VB
    '*  
    '********************************************************************************************
    Public Function CreateDemoShop() As Long
        Try
            mOk = (DataStore.CreateDefaultData() = 0)

            ' GetShopStructure adds to the shops it is given, so the collection and the tree are
            ' emptied before Start reads them from the store again.
            mShops.Clear()
            mShops.Node.Nodes.Clear()
            mShops.Start()

            Return 0
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cApplication.vb", "CreateDemoShop", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
            Return -1
        End Try
    End Function

#End Region

End Class
