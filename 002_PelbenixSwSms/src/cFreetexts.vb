Imports Microsoft.VisualBasic

''' <summary>
''' Carries eleven free-text lines together with the shop, section and scale IDs and names they
''' belong to; Update fills this object from DataStore and then hands it to the frmFreeTexts dialog.
''' </summary>
Public Class cFreetexts

    Private mId As Long
    Private mOk As Boolean
    Private mVersion As String = "1.0.0.0"
    ''' <summary>
    ''' Bounds 0 to 10 give eleven lines; a line never set stays Nothing.
    ''' </summary>
    Private mFreeTexts(10) As String
    Private mShopID As Long
    Private mSectionID As Long
    Private mScaleID As Long
    Private mShopName As String
    Private mSectionName As String
    Private mScaleName As String
    ''' <summary>
    ''' Holds the dialog only while Update runs; each call creates a new form and disposes it once
    ''' ShowDialog returns.
    ''' </summary>
    Private Formular As frmFreeTexts

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property


    ''' <summary>
    ''' Index must be 0 to 10; any other value throws IndexOutOfRangeException.
    ''' </summary>
    Default Property Freetexts(ByVal Index As Integer) As String
        Get
            Return mFreeTexts(Index)
        End Get
        Set(ByVal value As String)
            mFreeTexts(Index) = value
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
            Return mShopName
        End Get
        Set(ByVal value As String)
            mShopName = value
        End Set
    End Property

    Public Property SectionName() As String
        Get
            Return mSectionName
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
    ''' Returns -1 when loading or the dialog fails, otherwise 0; the error is logged here and not
    ''' rethrown.
    ''' </summary>
    Function Update() As Long

        ' The success path never assigns Update, so the function returns the Long default of 0;
        ' only the Catch branch sets -1.
        Try
            ' Loads the stored texts into this object first, so the dialog opens with the current
            ' values.
            Call DataStore.GetFreeTexts(Me)
            Formular = New frmFreeTexts("UPDATE")
            ' The form receives a reference to this same instance, not a copy, so any change the
            ' dialog makes through it is visible on this object after ShowDialog returns.
            Formular.FreeTexts = Me
            ' ShowDialog blocks until the user closes the form, so Dispose runs only after all
            ' editing is finished.
            Formular.ShowDialog()
            Formular.Dispose()
        Catch ex As Exception
            With ex
                iLog.SaveErrLog("cVAT.vb", "Update", My.Computer.Name, AppUser.Name, "0", "0", .Source, .Message, vbNullString)
            End With
            ' An exception from GetFreeTexts, from the form constructor or from ShowDialog all end
            ' here, so the caller sees -1 without learning which step failed.
            Update = -1
        Finally

        End Try

    End Function

End Class
