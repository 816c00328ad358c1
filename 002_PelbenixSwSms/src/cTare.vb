' Holds a tare record, made of a rate array plus shop, section and scale identity, that is loaded
' and saved through PublicVariables.DataStore. Update loads the stored values, shows frmTare for
' editing, and writes back only when OK is True after the dialog. SelectTare lists a scale's tares
' in frmTares and reloads this object when OK is True. Both return 0, or -1 after logging an
' exception.
Option Strict Off
Option Explicit On

Public Class cTare
	Private mId As Long
	Private mOk As Boolean = False
	Private mVersion As String = "1.0.0.0"

    ''' <summary>
    ''' Eleven elements, indices 0 to 10. Count reports the highest index, 10, not the element
    ''' count.
    ''' </summary>
    Private mRate() As Long = New Long((11) - 1) {}
    Private mShopID As Long
	Private mSectionID As Long
	Private mScaleID As Long
	Private mShopName As String
	Private mSectionName As String
	Private mScaleName As String
	Private mSelectedTare As Long

	Private Formular As frmTare
	Private FormularList As frmTares
	Public Function Update() As Long
		Update = 0
		Try
            ' Loading comes before the form is shown, so the dialog starts from the stored values.
            PublicVariables.DataStore.GetTares(Me)

            Formular = New frmTare("UPDATE")
            Formular.Tare = Me
            Formular.ShowDialog()
            Formular.Dispose()
        
            ' The data store is written only when OK is True once the dialog has closed.
            If mOk Then
                PublicVariables.DataStore.UpdateTares(Me)
            Else
            End If
        Catch ex As Exception
			PublicVariables.iLog.SaveErrLog("cTare.vb", "Update", My.Computer.Name, PublicVariables.AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)

			Return -1

		Finally

		End Try
	End Function
	Public Function SelectTare(ByVal ScaleID As Long) As Long
		SelectTare = 0
		Try
            FormularList = New frmTares
            ' The form's list view is handed to ListTares along with the requested ScaleID.
            PublicVariables.DataStore.ListTares(FormularList.lvTares, 0, 0, ScaleID)
            FormularList.Tare = Me
            FormularList.ShowDialog()
            FormularList.Dispose()
            If mOk Then
                ' Reloads this object from the data store when OK is True after the selection
                ' dialog.
                PublicVariables.DataStore.GetTares(Me)
            Else
            End If


        Catch ex As Exception
            mOk = False
			PublicVariables.iLog.SaveErrLog("cVAT.vb", "SelectTare", My.Computer.Name, PublicVariables.AppUser.Name, 0, 0, ex.Source, ex.Message, Nothing)

			Return -1

		Finally

		End Try
	End Function

	Public Property SelectedTare() As Long
		Get
			SelectedTare = mSelectedTare
		End Get
		Set(ByVal Value As long)
			mSelectedTare = Value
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
	Public ReadOnly Property Count() As Integer
		Get
            ' UBound is the highest index, so this is one less than the number of elements: 10 by
            ' default, MaxItems with the sized constructor.
            Count = UBound(mRate)
		End Get
	End Property
	''' <summary>
	''' Indexes the array directly, so an index outside 0 to Count throws IndexOutOfRangeException.
	''' </summary>
	Default Public Property Rate(ByVal Index As Integer) As Long
		Get
            Rate = mRate(Index)
		End Get
		Set(ByVal Value As long)
            mRate(Index) = Value
		End Set
	End Property
	Public Property ShopID() As Long
		Get
            ShopID = mShopID
		End Get
        Set(Value As Long)
            mShopID = Value
		End Set
	End Property
	Public Property SectionID() As Long
		Get
            SectionID = mSectionID
		End Get
        Set(Value As Long)
            mSectionID = Value
		End Set
	End Property
	Public Property ScaleID() As Long
		Get
            ScaleID = mScaleID
		End Get
        Set(Value As Long)
            mScaleID = Value
		End Set
	End Property
	Public Property ShopName() As String
		Get
            ShopName = mShopName
		End Get
        Set(Value As String)
            mShopName = Value
		End Set
	End Property
	Public Property SectionName() As String
		Get
            SectionName = mSectionName
		End Get
        Set(Value As String)
            mSectionName = Value
		End Set
	End Property
	Public Property ScaleName() As String
		Get
            ScaleName = mScaleName
		End Get
        Set(Value As String)
            mScaleName = Value
		End Set
	End Property
	Public Sub New()
		Dim A As Integer

		' Zeroes indices 1 to 10. Index 0 is already 0 from the array's creation.
		For A = 1 To 10
			mRate(A) = 0
		Next A
	End Sub

	Public Sub New(ByVal MaxItems As Integer)
		Dim A As Integer

		' Makes MaxItems + 1 elements; for example, 5 gives indices 0 to 5. The loop zeroes 0 to
		' MaxItems - 1, and ReDim already set every element to 0.
		ReDim mRate((MaxItems))
		For A = 0 To UBound(mRate) - 1
            mRate(A) = 0
		Next A
	End Sub
End Class
