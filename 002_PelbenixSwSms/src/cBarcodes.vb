''' <summary>
''' Holds the barcode format strings of one shop, section and scale: network and local formats for
''' sale, super, mix and two pack kinds, plus three Pelravio slots, together with the IDs and names
''' of the shop, section and scale. Every format starts with the same template until loaded or set.
''' Update fills this object from PublicVariables.DataStore, shows frmBarcodes modally with this
''' object attached, and saves through the same store only when OK is True after the dialog closes.
''' OK is read only after the dialog, so whatever sets it during the dialog decides whether changes
''' are written.
''' </summary>
Public Class cBarcodes
	Private mId As Long
	''' <summary>
	''' Starts False, and Update never sets it, so Update saves only when OK is set to True between
	''' loading and the check that follows the dialog.
	''' </summary>
	Private mOk As Boolean = False
	Private mVersion As String = "1.0.0.0"
	''' <summary>
	''' All thirteen format fields share this same twelve-character default.
	''' </summary>
	Private mNetworkSale As String = "28CCCCCWWWWW"
	Private mNetworkSuper As String = "28CCCCCWWWWW"
	Private mNetworkMix As String = "28CCCCCWWWWW"
	Private mNetworkPack1 As String = "28CCCCCWWWWW"
	Private mNetworkPack2 As String = "28CCCCCWWWWW"
	Private mLocalSale As String = "28CCCCCWWWWW"
	Private mLocalSuper As String = "28CCCCCWWWWW"
	Private mLocalMix As String = "28CCCCCWWWWW"
	Private mLocalPack1 As String = "28CCCCCWWWWW"
	Private mLocalPack2 As String = "28CCCCCWWWWW"
	Private mPelravio1 As String = "28CCCCCWWWWW"
	Private mPelravio2 As String = "28CCCCCWWWWW"
	Private mPelravio3 As String = "28CCCCCWWWWW"
	''' <summary>
	''' The IDs start at 0 and the three names start as Nothing until the store or a caller sets
	''' them.
	''' </summary>
	Private mShopID As Long
	Private mSectionID As Long
	Private mScaleID As Long
	Private mShopName As String
	Private mSectionName As String
	Private mScaleName As String
	''' <summary>
	''' Holds the dialog created by Update. It is disposed after each call, but the field keeps the
	''' reference.
	''' </summary>
	Private Formular As frmBarcodes

	Public Sub New()
	End Sub
	Public Property Id() As Long
		Get
			Return mId
		End Get
		Set(ByVal Value As Long)
			mId = Value
		End Set
	End Property
	Public Property OK() As Boolean
		Get
			Return mOk
		End Get
		Set(ByVal Value As Boolean)
			mOk = Value
		End Set
	End Property
	Public ReadOnly Property Version() As String
		Get
			Return mVersion
		End Get
	End Property

	Public Property Pelravio1() As String
		Get
			Return mPelravio1
		End Get
		Set(ByVal value As String)
			mPelravio1 = value
		End Set
	End Property

	Public Property Pelravio2() As String
		Get
			Return mPelravio2
		End Get
		Set(ByVal value As String)
			mPelravio2 = value
		End Set
	End Property

	Public Property Pelravio3() As String
		Get
			Return mPelravio3
		End Get
		Set(ByVal value As String)
			mPelravio3 = value
		End Set
	End Property

	Public Property NetworkSale() As String
		Get
			Return mNetworkSale
		End Get
		Set(ByVal value As String)
			mNetworkSale = value
		End Set
	End Property

	Public Property NetworkSuper() As String
		Get
			Return mNetworkSuper
		End Get
		Set(ByVal value As String)
			mNetworkSuper = value
		End Set
	End Property
	Public Property NetworkMix() As String
		Get
			Return mNetworkMix
		End Get
		Set(ByVal value As String)
			mNetworkMix = value
		End Set
	End Property
	Public Property NetworkPack1() As String
		Get
			Return mNetworkPack1
		End Get
		Set(ByVal value As String)
			mNetworkPack1 = value
		End Set
	End Property
	Public Property NetworkPack2() As String
		Get
			Return mNetworkPack2
		End Get
		Set(ByVal value As String)
			mNetworkPack2 = value
		End Set
	End Property


	Public Property LocalSale() As String
		Get
			Return mLocalSale
		End Get
		Set(ByVal value As String)
			mLocalSale = value
		End Set
	End Property
	Public Property LocalSuper() As String
		Get
			Return mLocalSuper
		End Get
		Set(ByVal value As String)
			mLocalSuper = value
		End Set
	End Property
	Public Property LocalMix() As String
		Get
			Return mLocalMix
		End Get
		Set(ByVal value As String)
			mLocalMix = value
		End Set
	End Property
	Public Property LocalPack1() As String
		Get
			Return mLocalPack1
		End Get
		Set(ByVal value As String)
			mLocalPack1 = value
		End Set
	End Property
	Public Property LocalPack2() As String
		Get
			Return mLocalPack2
		End Get
		Set(ByVal value As String)
			mLocalPack2 = value
		End Set
	End Property

	Public Property ShopID() As Long
		Get
			Return mShopID
		End Get
		Set(ByVal value As Long)
			mShopID = value
		End Set
	End Property
	Public Property SectionID() As Long
		Get
			Return mSectionID
		End Get
		Set(ByVal value As Long)
			mSectionID = value
		End Set
	End Property
	Public Property ScaleID() As Long
		Get
			Return mScaleID
		End Get
		Set(ByVal value As Long)
			mScaleID = value
		End Set
	End Property
	Public Property ShopName() As String
		Get
			' Visual Basic names are not case-sensitive, so mShopname is the field mShopName.
			Return mShopname
		End Get
		Set(ByVal value As String)
			mShopName = value
		End Set
	End Property

	Public Property SectionName() As String
		Get
			' mSectionname is the field mSectionName, for the same reason.
			Return mSectionname
		End Get
		Set(ByVal value As String)
			mSectionName = value
		End Set
	End Property

	Public Property ScaleName() As String
		Get
			Return mScaleName
		End Get
		Set(ByVal value As String)
			mScaleName = value
		End Set
	End Property
	''' <summary>
	''' Returns 0 whether the changes were saved or the dialog was left without setting OK, and -1
	''' only when an exception was caught.
	''' </summary>
	Public Overloads Function Update() As Long

		Try
			' Loads the stored values into this object before the dialog opens, so the form starts
			' from them; if loading throws, the dialog is never shown.
			Call PublicVariables.DataStore.GetBarcodes(Me)
			Formular = New frmBarcodes("Update")
			Formular.Barcodes = Me
			' Blocks until the dialog closes. If ShowDialog throws, the Dispose call after it is
			' skipped.
			Formular.ShowDialog()
			Formular.Dispose()
			If mOk = True Then
				Call PublicVariables.DataStore.UpdateBarcodes(Me)
			Else
			End If

		Catch ex As Exception
			Dim exS As Exception
			exS = ex
			' Logs the application user, where TextBlock_Dallaza logs the Windows user.
			Call iLog.SaveErrLog("cBarcodes.vb", "Update", My.Computer.Name, CStr(PublicVariables.AppUser.Name), "0", "0", ex.Source, ex.Message, Nothing)
			exS = Nothing
			Return -1
		Finally
			' On the normal path no Return runs, so Update still holds its default of 0, and this
			' keeps it at 0. After Return -1 in the catch block, the value is already -1 and is
			' left unchanged.
			If Update <> -1 Then Update = 0
		End Try
	End Function
End Class
