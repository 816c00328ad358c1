''' <summary>
''' One label of a scale as the Labels table keeps it: its number and name, and where each field is
''' printed on the packing label (V) and on the total label (T). Text1 to Text10 are the free texts
''' of the label's scale. A EuroScale label is only named here; a Pelravio label is laid out in the
''' label designer (frmPrintFormBodyItems through LabelPacking).
''' </summary>
Public Class cLabel

#Region " Variables "

    ''' <summary>
    ''' Row key of the label. Edit passes it to the designer as the designer's Id, and
    ''' ReadLabelPacking never reads it back, so saving the layout cannot move the label to another
    ''' row.
    ''' </summary>
    Private mId As Long
    ''' <summary>
    ''' Outcome flag of the last action. Add clears it before numbering, Update sets it from the
    ''' user's answer, and the Catch blocks of Add, Update and Edit set it False.
    ''' mLabelPacking_SaveLabel refreshes the label list only when it is True after UpdateLabel.
    ''' </summary>
    Private mOk As Boolean = False
    ''' <summary>
    ''' Scale the label belongs to. Numbers are only unique within one scale, because Add's probe
    ''' searches with this scale id.
    ''' </summary>
    Private mScaleId As Long
    ''' <summary>
    ''' Number of the label within its scale. Add numbers from 1 upward, and ReadLabelPacking
    ''' replaces it only when the designer reports a number above 0.
    ''' </summary>
    Private mNumber As Long
    Private mName As String = ""
    Private mLabelType As String = ""
    ''' <summary>
    ''' Height in mm, kept as text. Edit reads it with Val, so "", "0" or a non-numeric text falls
    ''' back to cPelravioLabelHeight. ReadLabelPacking writes back the designer's number, so a label
    ''' saved from an empty height ends up with "45".
    ''' </summary>
    Private mLabelHeight As String = ""
    ''' <summary>
    ''' Handed to the designer as its Description. On Save it is replaced by the description that
    ''' the SaveLabel event brings.
    ''' </summary>
    Private mLabelDescription As String = ""
    Private mTotalLabelDescription As String = ""
    ''' <summary>
    ''' First of the packing-label fields. Each field holds either "" or an 8-character layout
    ''' "xxxyyysa"; for example "01203021" is x 12 mm, y 30 mm, size 2, left aligned. Edit turns
    ''' each filled field into a designer item, and ReadLabelPacking writes the fields back.
    ''' </summary>
    Private mPluDescription1 As String = ""
    Private mPluDescription2 As String = ""
    Private mPluDescription3 As String = ""
    Private mPluDescription4 As String = ""
    Private mPluDescription5 As String = ""
    Private mPluDescription6 As String = ""
    Private mPluDescription7 As String = ""
    Private mPluDescription8 As String = ""
    Private mPluDescription9 As String = ""
    Private mPluDescription10 As String = ""
    ''' <summary>
    ''' Field code K, the position of mFieldNames right after the ten description lines.
    ''' </summary>
    Private mWeight As String = ""
    Private mTare As String = ""
    Private mPriceOperations As String = ""
    Private mAmountTotal As String = ""
    Private mEuro As String = ""
    Private mBarcode As String = ""
    Private mPackagingDate As String = ""
    Private mExpiry As String = ""
    Private mBestBefore As String = ""
    ''' <summary>
    ''' PrintText1 to PrintText5 have no code in cFieldCodes, so Edit and ReadLabelPacking never
    ''' touch them. They change only through their properties.
    ''' </summary>
    Private mPrintText1 As String = ""
    Private mPrintText2 As String = ""
    Private mPrintText3 As String = ""
    Private mPrintText4 As String = ""
    Private mPrintText5 As String = ""
    ''' <summary>
    ''' Field code Y, which comes straight after S in cFieldCodes. There is no code T, because "T"
    ''' marks the total label.
    ''' </summary>
    Private mBatchNumber As String = ""
    ''' <summary>
    ''' Free texts 1 to 10 use the digit codes "0" to "9", so "0" is FreeText1.
    ''' </summary>
    Private mFreeText1 As String = ""
    Private mFreeText2 As String = ""
    Private mFreeText3 As String = ""
    Private mFreeText4 As String = ""
    Private mFreeText5 As String = ""
    Private mFreeText6 As String = ""
    Private mFreeText7 As String = ""
    Private mFreeText8 As String = ""
    Private mFreeText9 As String = ""
    Private mFreeText10 As String = ""
    ''' <summary>
    ''' Texts of the label's scale, not layouts. Edit copies them into the designer and
    ''' ReadLabelPacking copies them back, so they are stored with every Save.
    ''' </summary>
    Private mText1 As String = ""
    Private mText2 As String = ""
    Private mText3 As String = ""
    Private mText4 As String = ""
    Private mText5 As String = ""
    Private mText6 As String = ""
    Private mText7 As String = ""
    Private mText8 As String = ""
    Private mText9 As String = ""
    Private mText10 As String = ""
    ''' <summary>
    ''' Edit never passes the total label's height and description to the designer, and
    ''' ReadLabelPacking never sets them, so the designer leaves them unchanged.
    ''' </summary>
    Private mTLabelHeight As String = ""
    Private mTLabelDescription As String = ""
    ''' <summary>
    ''' Total-label fields. Each is named "T" plus the packing field's name, because Edit and
    ''' ReadLabelPacking build that name for CallByName; renaming either side breaks the lookup at
    ''' run time.
    ''' </summary>
    Private mTPluDescription1 As String = ""
    Private mTPluDescription2 As String = ""
    Private mTPluDescription3 As String = ""
    Private mTPluDescription4 As String = ""
    Private mTPluDescription5 As String = ""
    Private mTPluDescription6 As String = ""
    Private mTPluDescription7 As String = ""
    Private mTPluDescription8 As String = ""
    Private mTPluDescription9 As String = ""
    Private mTPluDescription10 As String = ""
    Private mTWeight As String = ""
    Private mTTare As String = ""
    Private mTPriceOperations As String = ""
    Private mTAmountTotal As String = ""
    Private mTEuro As String = ""
    Private mTBarcode As String = ""
    Private mTPackagingDate As String = ""
    Private mTExpiry As String = ""
    Private mTBestBefore As String = ""
    Private mTBatchNumber As String = ""
    Private mTFreeText1 As String = ""
    Private mTFreeText2 As String = ""
    Private mTFreeText3 As String = ""
    Private mTFreeText4 As String = ""
    Private mTFreeText5 As String = ""
    Private mTFreeText6 As String = ""
    Private mTFreeText7 As String = ""
    Private mTFreeText8 As String = ""
    Private mTFreeText9 As String = ""
    Private mTFreeText10 As String = ""

    ''' <summary>
    ''' The packing label open in the designer; Nothing until Edit opens it.
    ''' </summary>
    Private WithEvents mLabelPacking As cPrintForm

    ''' <summary>
    ''' Width of a Pelravio label, and the height a label without one is shown with, in mm.
    ''' </summary>
    Private Const cPelravioLabelWidth As Long = 56
    ''' <summary>
    ''' Height Edit gives the designer when mLabelHeight holds no positive number.
    ''' </summary>
    Private Const cPelravioLabelHeight As Long = 45

    ''' <summary>
    ''' A designer item's ItemType is the label type (V or T) and one of these codes. The code at
    ''' position i stands for the field mFieldNames(i); "T" before the name gives the field of the
    ''' total label. A field is "xxxyyysa": x and y in mm, the font size (4 = barcode) and the
    ''' alignment counted from 1 (1 left, 2 middle, 3 right; 0 counts as left). An empty field is not
    ''' printed.
    ''' </summary>
    Private Const cFieldCodes As String = "ABCDEFGHIJKLMNOPQRSY0123456789"
    ''' <summary>
    ''' Parallel to cFieldCodes: index i holds the property name for code i, and both must have 30
    ''' entries in the same order. The names are resolved by CallByName at run time, so a misspelt
    ''' name fails only when Edit or ReadLabelPacking reaches it.
    ''' </summary>
    Private Shared ReadOnly mFieldNames() As String = {
        "PluDescription1",
        "PluDescription2",
        "PluDescription3",
        "PluDescription4",
        "PluDescription5",
        "PluDescription6",
        "PluDescription7",
        "PluDescription8",
        "PluDescription9",
        "PluDescription10",
        "Weight",
        "Tare",
        "PriceOperations",
        "AmountTotal",
        "Euro",
        "Barcode",
        "PackagingDate",
        "Expiry",
        "BestBefore",
        "BatchNumber",
        "FreeText1",
        "FreeText2",
        "FreeText3",
        "FreeText4",
        "FreeText5",
        "FreeText6",
        "FreeText7",
        "FreeText8",
        "FreeText9",
        "FreeText10"}

#End Region

#Region " Properties "

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    ''' <summary>
    ''' Add's numbering loop reads this flag on its probe label to learn whether FindLabelFromNumber
    ''' found a label with that number.
    ''' </summary>
    Public Property OK() As Boolean
        Get
            Return mOK
        End Get
        Set(ByVal value As Boolean)
            mOK = value
        End Set
    End Property

    Public Property ScaleId() As Long
        Get
            Return mScaleId
        End Get
        Set(ByVal value As Long)
            mScaleId = value
        End Set
    End Property

    ''' <summary>
    ''' Add's probe raises this by one per lookup, starting from 0.
    ''' </summary>
    Public Property Number() As Long
        Get
            Return mNumber
        End Get
        Set(ByVal value As Long)
            mNumber = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property LabelType() As String
        Get
            Return mLabelType
        End Get
        Set(ByVal value As String)
            mLabelType = value
        End Set
    End Property

    ''' <summary>
    ''' Text rather than a number, so Edit has to parse it with Val.
    ''' </summary>
    Public Property LabelHeight() As String
        Get
            Return mLabelHeight
        End Get
        Set(ByVal value As String)
            mLabelHeight = value
        End Set
    End Property

    Public Property LabelDescription() As String
        Get
            Return mLabelDescription
        End Get
        Set(ByVal value As String)
            mLabelDescription = value
        End Set
    End Property

    Public Property TotalLabelDescription() As String
        Get
            Return mTotalLabelDescription
        End Get
        Set(ByVal value As String)
            mTotalLabelDescription = value
        End Set
    End Property

    ''' <summary>
    ''' The field properties must stay public with exactly these names, because Edit reads them and
    ''' ReadLabelPacking writes them through CallByName.
    ''' </summary>
    Public Property PluDescription1() As String
        Get
            Return mPluDescription1
        End Get
        Set(ByVal value As String)
            mPluDescription1 = value
        End Set
    End Property

    Public Property PluDescription2() As String
        Get
            Return mPluDescription2
        End Get
        Set(ByVal value As String)
            mPluDescription2 = value
        End Set
    End Property

    Public Property PluDescription3() As String
        Get
            Return mPluDescription3
        End Get
        Set(ByVal value As String)
            mPluDescription3 = value
        End Set
    End Property

    Public Property PluDescription4() As String
        Get
            Return mPluDescription4
        End Get
        Set(ByVal value As String)
            mPluDescription4 = value
        End Set
    End Property

    Public Property PluDescription5() As String
        Get
            Return mPluDescription5
        End Get
        Set(ByVal value As String)
            mPluDescription5 = value
        End Set
    End Property

    Public Property PluDescription6() As String
        Get
            Return mPluDescription6
        End Get
        Set(ByVal value As String)
            mPluDescription6 = value
        End Set
    End Property

    Public Property PluDescription7() As String
        Get
            Return mPluDescription7
        End Get
        Set(ByVal value As String)
            mPluDescription7 = value
        End Set
    End Property

    Public Property PluDescription8() As String
        Get
            Return mPluDescription8
        End Get
        Set(ByVal value As String)
            mPluDescription8 = value
        End Set
    End Property

    Public Property PluDescription9() As String
        Get
            Return mPluDescription9
        End Get
        Set(ByVal value As String)
            mPluDescription9 = value
        End Set
    End Property

    Public Property PluDescription10() As String
        Get
            Return mPluDescription10
        End Get
        Set(ByVal value As String)
            mPluDescription10 = value
        End Set
    End Property

    Public Property Weight() As String
        Get
            Return mWeight
        End Get
        Set(ByVal value As String)
            mWeight = value
        End Set
    End Property

    Public Property Tare() As String
        Get
            Return mTare
        End Get
        Set(ByVal value As String)
            mTare = value
        End Set
    End Property

    Public Property PriceOperations() As String
        Get
            Return mPriceOperations
        End Get
        Set(ByVal value As String)
            mPriceOperations = value
        End Set
    End Property

    Public Property AmountTotal() As String
        Get
            Return mAmountTotal
        End Get
        Set(ByVal value As String)
            mAmountTotal = value
        End Set
    End Property

    Public Property Euro() As String
        Get
            Return mEuro
        End Get
        Set(ByVal value As String)
            mEuro = value
        End Set
    End Property

    Public Property Barcode() As String
        Get
            Return mBarcode
        End Get
        Set(ByVal value As String)
            mBarcode = value
        End Set
    End Property

    Public Property PackagingDate() As String
        Get
            Return mPackagingDate
        End Get
        Set(ByVal value As String)
            mPackagingDate = value
        End Set
    End Property

    Public Property Expiry() As String
        Get
            Return mExpiry
        End Get
        Set(ByVal value As String)
            mExpiry = value
        End Set
    End Property

    Public Property BestBefore() As String
        Get
            Return mBestBefore
        End Get
        Set(ByVal value As String)
            mBestBefore = value
        End Set
    End Property

    Public Property PrintText1() As String
        Get
            Return mPrintText1
        End Get
        Set(ByVal value As String)
            mPrintText1 = value
        End Set
    End Property

    Public Property PrintText2() As String
        Get
            Return mPrintText2
        End Get
        Set(ByVal value As String)
            mPrintText2 = value
        End Set
    End Property

    Public Property PrintText3() As String
        Get
            Return mPrintText3
        End Get
        Set(ByVal value As String)
            mPrintText3 = value
        End Set
    End Property

    Public Property PrintText4() As String
        Get
            Return mPrintText4
        End Get
        Set(ByVal value As String)
            mPrintText4 = value
        End Set
    End Property

    Public Property PrintText5() As String
        Get
            Return mPrintText5
        End Get
        Set(ByVal value As String)
            mPrintText5 = value
        End Set
    End Property

    Public Property BatchNumber() As String
        Get
            Return mBatchNumber
        End Get
        Set(ByVal value As String)
            mBatchNumber = value
        End Set
    End Property

    Public Property FreeText1() As String
        Get
            Return mFreeText1
        End Get
        Set(ByVal value As String)
            mFreeText1 = value
        End Set
    End Property

    Public Property FreeText2() As String
        Get
            Return mFreeText2
        End Get
        Set(ByVal value As String)
            mFreeText2 = value
        End Set
    End Property

    Public Property FreeText3() As String
        Get
            Return mFreeText3
        End Get
        Set(ByVal value As String)
            mFreeText3 = value
        End Set
    End Property

    Public Property FreeText4() As String
        Get
            Return mFreeText4
        End Get
        Set(ByVal value As String)
            mFreeText4 = value
        End Set
    End Property

    Public Property FreeText5() As String
        Get
            Return mFreeText5
        End Get
        Set(ByVal value As String)
            mFreeText5 = value
        End Set
    End Property

    Public Property FreeText6() As String
        Get
            Return mFreeText6
        End Get
        Set(ByVal value As String)
            mFreeText6 = value
        End Set
    End Property

    Public Property FreeText7() As String
        Get
            Return mFreeText7
        End Get
        Set(ByVal value As String)
            mFreeText7 = value
        End Set
    End Property

    Public Property FreeText8() As String
        Get
            Return mFreeText8
        End Get
        Set(ByVal value As String)
            mFreeText8 = value
        End Set
    End Property

    Public Property FreeText9() As String
        Get
            Return mFreeText9
        End Get
        Set(ByVal value As String)
            mFreeText9 = value
        End Set
    End Property

    Public Property FreeText10() As String
        Get
            Return mFreeText10
        End Get
        Set(ByVal value As String)
            mFreeText10 = value
        End Set
    End Property

    Public Property Text1() As String
        Get
            Return mText1
        End Get
        Set(ByVal value As String)
            mText1 = value
        End Set
    End Property

    Public Property Text2() As String
        Get
            Return mText2
        End Get
        Set(ByVal value As String)
            mText2 = value
        End Set
    End Property

    Public Property Text3() As String
        Get
            Return mText3
        End Get
        Set(ByVal value As String)
            mText3 = value
        End Set
    End Property

    Public Property Text4() As String
        Get
            Return mText4
        End Get
        Set(ByVal value As String)
            mText4 = value
        End Set
    End Property

    Public Property Text5() As String
        Get
            Return mText5
        End Get
        Set(ByVal value As String)
            mText5 = value
        End Set
    End Property

    Public Property Text6() As String
        Get
            Return mText6
        End Get
        Set(ByVal value As String)
            mText6 = value
        End Set
    End Property

    Public Property Text7() As String
        Get
            Return mText7
        End Get
        Set(ByVal value As String)
            mText7 = value
        End Set
    End Property

    Public Property Text8() As String
        Get
            Return mText8
        End Get
        Set(ByVal value As String)
            mText8 = value
        End Set
    End Property

    Public Property Text9() As String
        Get
            Return mText9
        End Get
        Set(ByVal value As String)
            mText9 = value
        End Set
    End Property

    Public Property Text10() As String
        Get
            Return mText10
        End Get
        Set(ByVal value As String)
            mText10 = value
        End Set
    End Property

    Public Property TLabelHeight() As String
        Get
            Return mTLabelHeight
        End Get
        Set(ByVal value As String)
            mTLabelHeight = value
        End Set
    End Property

    Public Property TLabelDescription() As String
        Get
            Return mTLabelDescription
        End Get
        Set(ByVal value As String)
            mTLabelDescription = value
        End Set
    End Property

    ''' <summary>
    ''' Reached through CallByName as "T" &amp; "PluDescription1", like every T property that has a
    ''' packing twin.
    ''' </summary>
    Public Property TPluDescription1() As String
        Get
            Return mTPluDescription1
        End Get
        Set(ByVal value As String)
            mTPluDescription1 = value
        End Set
    End Property

    Public Property TPluDescription2() As String
        Get
            Return mTPluDescription2
        End Get
        Set(ByVal value As String)
            mTPluDescription2 = value
        End Set
    End Property

    Public Property TPluDescription3() As String
        Get
            Return mTPluDescription3
        End Get
        Set(ByVal value As String)
            mTPluDescription3 = value
        End Set
    End Property

    Public Property TPluDescription4() As String
        Get
            Return mTPluDescription4
        End Get
        Set(ByVal value As String)
            mTPluDescription4 = value
        End Set
    End Property

    Public Property TPluDescription5() As String
        Get
            Return mTPluDescription5
        End Get
        Set(ByVal value As String)
            mTPluDescription5 = value
        End Set
    End Property

    Public Property TPluDescription6() As String
        Get
            Return mTPluDescription6
        End Get
        Set(ByVal value As String)
            mTPluDescription6 = value
        End Set
    End Property

    Public Property TPluDescription7() As String
        Get
            Return mTPluDescription7
        End Get
        Set(ByVal value As String)
            mTPluDescription7 = value
        End Set
    End Property

    Public Property TPluDescription8() As String
        Get
            Return mTPluDescription8
        End Get
        Set(ByVal value As String)
            mTPluDescription8 = value
        End Set
    End Property

    Public Property TPluDescription9() As String
        Get
            Return mTPluDescription9
        End Get
        Set(ByVal value As String)
            mTPluDescription9 = value
        End Set
    End Property

    Public Property TPluDescription10() As String
        Get
            Return mTPluDescription10
        End Get
        Set(ByVal value As String)
            mTPluDescription10 = value
        End Set
    End Property

    Public Property TWeight() As String
        Get
            Return mTWeight
        End Get
        Set(ByVal value As String)
            mTWeight = value
        End Set
    End Property

    Public Property TTare() As String
        Get
            Return mTTare
        End Get
        Set(ByVal value As String)
            mTTare = value
        End Set
    End Property

    Public Property TPriceOperations() As String
        Get
            Return mTPriceOperations
        End Get
        Set(ByVal value As String)
            mTPriceOperations = value
        End Set
    End Property

    Public Property TAmountTotal() As String
        Get
            Return mTAmountTotal
        End Get
        Set(ByVal value As String)
            mTAmountTotal = value
        End Set
    End Property

    Public Property TEuro() As String
        Get
            Return mTEuro
        End Get
        Set(ByVal value As String)
            mTEuro = value
        End Set
    End Property

    Public Property TBarcode() As String
        Get
            Return mTBarcode
        End Get
        Set(ByVal value As String)
            mTBarcode = value
        End Set
    End Property

    Public Property TPackagingDate() As String
        Get
            Return mTPackagingDate
        End Get
        Set(ByVal value As String)
            mTPackagingDate = value
        End Set
    End Property

    Public Property TExpiry() As String
        Get
            Return mTExpiry
        End Get
        Set(ByVal value As String)
            mTExpiry = value
        End Set
    End Property

    Public Property TBestBefore() As String
        Get
            Return mTBestBefore
        End Get
        Set(ByVal value As String)
            mTBestBefore = value
        End Set
    End Property

    Public Property TBatchNumber() As String
        Get
            Return mTBatchNumber
        End Get
        Set(ByVal value As String)
            mTBatchNumber = value
        End Set
    End Property

    Public Property TFreeText1() As String
        Get
            Return mTFreeText1
        End Get
        Set(ByVal value As String)
            mTFreeText1 = value
        End Set
    End Property

    Public Property TFreeText2() As String
        Get
            Return mTFreeText2
        End Get
        Set(ByVal value As String)
            mTFreeText2 = value
        End Set
    End Property

    Public Property TFreeText3() As String
        Get
            Return mTFreeText3
        End Get
        Set(ByVal value As String)
            mTFreeText3 = value
        End Set
    End Property

    Public Property TFreeText4() As String
        Get
            Return mTFreeText4
        End Get
        Set(ByVal value As String)
            mTFreeText4 = value
        End Set
    End Property

    Public Property TFreeText5() As String
        Get
            Return mTFreeText5
        End Get
        Set(ByVal value As String)
            mTFreeText5 = value
        End Set
    End Property

    Public Property TFreeText6() As String
        Get
            Return mTFreeText6
        End Get
        Set(ByVal value As String)
            mTFreeText6 = value
        End Set
    End Property

    Public Property TFreeText7() As String
        Get
            Return mTFreeText7
        End Get
        Set(ByVal value As String)
            mTFreeText7 = value
        End Set
    End Property

    Public Property TFreeText8() As String
        Get
            Return mTFreeText8
        End Get
        Set(ByVal value As String)
            mTFreeText8 = value
        End Set
    End Property

    Public Property TFreeText9() As String
        Get
            Return mTFreeText9
        End Get
        Set(ByVal value As String)
            mTFreeText9 = value
        End Set
    End Property

    Public Property TFreeText10() As String
        Get
            Return mTFreeText10
        End Get
        Set(ByVal value As String)
            mTFreeText10 = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until the first Edit. Each Edit puts a new designer object here, and
    ''' DisplayArticleData checks this before it touches the body.
    ''' </summary>
    Public ReadOnly Property LabelPacking() As cPrintForm
        Get
            Return mLabelPacking
        End Get
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Stores a new label for the scale under the lowest number that no label of that scale has,
    ''' named after that number. OK and Id come from the database.
    ''' </summary>
    Public Function Add(ByVal ScaleId As Long) As Long
        Try
            ' Cleared so that OK reflects only this call, whatever an earlier action left in it.
            mOk = False
            mScaleId = ScaleId

            ' A separate label is used so that the lookups do not overwrite this label's own
            ' fields.
            Dim Probe As New cLabel
            Probe.ScaleId = ScaleId
            ' The body runs before the test, so the first number tried is 1. With labels 1, 2 and
            ' 4 on the scale, 1 and 2 are found, 3 is not, and the loop ends with 3; on a scale
            ' with no labels it ends with 1.
            Do
                Probe.Number += 1
                PublicVariables.DataStore.FindLabelFromNumber(Probe)
            Loop While Probe.OK
            ' The first free number, not the highest plus one: gaps left by deleted labels are
            ' filled again.
            mNumber = Probe.Number
            ' The name is the label word from the user-interface texts, a space and the number,
            ' for example "<text> 3".
            mName = PublicVariables.EpCom.MUI.UiText(1170) & " " & mNumber.ToString

            ' Stores this label with its scale, number and name. The database sets OK and Id here.
            PublicVariables.DataStore.AddLabel(Me)
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cLabel.vb", "Add", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            ' The function name holds the result: Return -1 in Catch stays -1, and any other
            ' outcome is forced to 0.
            If Add <> -1 Then Add = 0
        End Try
    End Function

    ''' <summary>
    ''' Lets the user rename a EuroScale label; its layout lives in the scale. OK is False when the
    ''' answer is empty (Cancel), and the caller then stores nothing.
    ''' </summary>
    Public Function Update() As Long
        Try
            ' The prompt and title come from the user-interface texts, and the title carries the
            ' label number. The current name is offered as the default, and Cancel gives an empty
            ' answer.
            Dim NewName As String = InputBox(PublicVariables.EpCom.MUI.UiText(1171), PublicVariables.EpCom.MUI.UiText(1170) & " " & mNumber.ToString, mName)
            ' An answer of spaces only counts like Cancel.
            mOk = (Trim(NewName).Length > 0)
            ' The name is stored trimmed, and is left unchanged when OK is False.
            If mOk Then mName = Trim(NewName)
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cLabel.vb", "Update", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If Update <> -1 Then Update = 0
        End Try
    End Function

    ''' <summary>
    ''' Opens the label in the designer, with an item for every field of the packing and the total
    ''' label. The designer stays open on its own: its Save and Send come back to this label.
    ''' </summary>
    Public Function Edit() As Long
        Try
            ' A new designer for every call. Assigning it to the WithEvents field moves the Save,
            ' Send and Export handlers to this object, so an earlier designer no longer reaches
            ' this label.
            mLabelPacking = New cPrintForm
            With mLabelPacking
                .Id = mId
                .Name = mName
                .Description = mLabelDescription
                .ItemWidth = cPelravioLabelWidth
                ' For example, "60" gives a height of 60 mm, while "" or "abc" gives Val 0 and so
                ' 45 mm.
                If Val(mLabelHeight) > 0 Then .ItemHeight = CLng(Val(mLabelHeight)) Else .ItemHeight = cPelravioLabelHeight
                ' CInt throws for a number beyond the Integer range, which ends in the Catch
                ' below.
                .LabelNumber = CInt(mNumber)
                ' Without it only the administrator role could change the layout.
                .AllowDelete = True
                .Text1 = mText1
                .Text2 = mText2
                .Text3 = mText3
                .Text4 = mText4
                .Text5 = mText5
                .Text6 = mText6
                .Text7 = mText7
                .Text8 = mText8
                .Text9 = mText9
                .Text10 = mText10
            End With

            ' Visits all 30 codes and asks for one packing item and one total item each, so the
            ' body gets at most 60 items. Fields that are not 8 characters long add nothing.
            For i As Integer = 0 To cFieldCodes.Length - 1
                ' The property name comes from mFieldNames(i), so the field read always matches
                ' the code passed with it.
                AddFieldItem("V", cFieldCodes.Chars(i), CStr(CallByName(Me, mFieldNames(i), CallType.Get)))
                AddFieldItem("T", cFieldCodes.Chars(i), CStr(CallByName(Me, "T" & mFieldNames(i), CallType.Get)))
            Next

            ' Edit returns once the designer is shown. The layout is stored only later, through
            ' the designer's events.
            mLabelPacking.ShowPrintFormBodyItems()
        Catch ex As Exception
            mOk = False
            PublicVariables.iLog.SaveErrLog("cLabel.vb", "Edit", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
            Return -1
        Finally
            If Edit <> -1 Then Edit = 0
        End Try
    End Function

    ''' <summary>
    ''' Shows the article's name, descriptions, price and EAN on the label open in the designer.
    ''' Once the designer is closed no label is being edited any more.
    ''' </summary>
    Public Sub DisplayArticleData(ByVal Article As cArticle)
        Try
            ' No designer yet, no designer window, or a closed one all mean that nothing is being
            ' edited. The flag is cleared and the article is ignored.
            If IsNothing(mLabelPacking) OrElse IsNothing(mLabelPacking.FormularPrintFormBodyItems) OrElse mLabelPacking.FormularPrintFormBodyItems.IsDisposed Then
                PublicVariables.EpCom.LabelEditing = False
                Exit Sub
            End If

            For Each Item As FormularItem In mLabelPacking.Body
                ' The last character of ItemType is the field code, whatever the label type before
                ' it.
                Select Case Right(Item.ItemType, 1)
                    Case "A"
                        Item.ItemText = ConvertToScaleChars(Trim(Article.Name))
                    ' A string range on a single character, so it matches B, C and so on up to J.
                    Case "B" To "J"
                        ' Description lines 1 to 9 are the article's texts 0 to 8.
                        Item.ItemText = ConvertToScaleChars(Trim(Article.Texts(Asc(Right(Item.ItemType, 1)) - Asc("B"))))
                    Case "M"
                        ' The price goes only onto the packing label; a total-label price item
                        ' keeps its sample text. For example, 12.5 becomes "   12.50": two
                        ' decimals, padded to 8 characters.
                        If Left(Item.ItemType, 1) = "V" Then Item.ItemText = Format(Article.Price, "0.00").PadLeft(8)
                    Case "P"
                        ' An article without an EAN leaves the item's current text, such as the
                        ' sample barcode.
                        If Trim(Article.EAN13).Length > 0 Then Item.ItemText = Trim(Article.EAN13)
                End Select
            Next

            ' Raised after every item is filled, so whoever handles it sees the finished texts.
            mLabelPacking.RaiseShowArticleEvent()
        Catch ex As Exception
            PublicVariables.iLog.SaveErrLog("cLabel.vb", "DisplayArticleData", My.Computer.Name, PublicVariables.AppUser.Name, "0", "0", ex.Source, ex.Message, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the designer item of one field, named and filled with a sample as the designer's own
    ''' add buttons do.
    ''' </summary>
    Private Function AddFieldItem(ByVal LabelType As String, ByVal Code As Char, ByVal Field As String) As Long
        ' An empty or malformed field means the field is not on the label. It is skipped and still
        ' counts as success.
        If Len(Field) <> 8 Then Return 0

        Dim Item As New FormularItem
        With PublicVariables.EpCom.MUI
            Select Case Code
                Case "A"c To "J"c
                    ' Description lines get consecutive user-interface texts: A gives 1375 and J
                    ' gives 1384.
                    Item.ItemName = .UiText(1375 + Asc(Code) - Asc("A"c))
                    Item.ItemText = ConvertToScaleChars(Trim(Item.ItemName))
                    ' Text items allow 25 characters. The other items take their limit from the
                    ' sample text below.
                    Item.MaxChars = 25
                Case "K"c
                    Item.ItemName = .UiText(1385)
                    ' Weight and tare samples show three decimals in 6 characters.
                    Item.ItemText = " 0.000"
                Case "L"c
                    Item.ItemName = .UiText(1386)
                    Item.ItemText = " 0.000"
                Case "M"c
                    Item.ItemName = .UiText(1391)
                    Item.ItemText = "   99.00"
                Case "N"c
                    Item.ItemName = .UiText(1392) & " " & .UiText(1395)
                    Item.ItemText = " 9999.00"
                Case "O"c
                    Item.ItemName = "Euro"
                    Item.ItemText = "EUR"
                Case "P"c
                    Item.ItemName = .UiText(1408)
                    Item.ItemText = "2800000000000"
                Case "Q"c
                    Item.ItemName = .UiText(1387) & " " & .UiText(1388)
                    ' The date samples are today, today plus 30 days (Expiry) and today plus 7
                    ' days (BestBefore), all shown as day-month-two-digit-year.
                    Item.ItemText = Now.ToString("dd-MM-yy")
                Case "R"c
                    Item.ItemName = .UiText(1387) & " " & .UiText(1390)
                    Item.ItemText = DateAdd(DateInterval.Day, 30, Now).ToString("dd-MM-yy")
                Case "S"c
                    Item.ItemName = .UiText(1387) & " " & .UiText(1389)
                    Item.ItemText = DateAdd(DateInterval.Day, 7, Now).ToString("dd-MM-yy")
                Case "Y"c
                    Item.ItemName = .UiText(1407)
                    Item.ItemText = "123456"
                Case Else
                    ' Free texts 1 to 10; the designer shows the scale's text where it has one.
                    Item.ItemName = .UiText(1397 + CInt(Val(Code)))
                    Item.ItemText = ConvertToScaleChars(Trim(Item.ItemName))
                    Item.MaxChars = 25
            End Select
        End With
        ' For example, the barcode sample allows 13 characters and the amount sample 8.
        If Item.MaxChars = 0 Then Item.MaxChars = Item.ItemText.Length

        ' A layout with non-digits in these places makes CLng throw. AddFieldItem has no handler,
        ' so Edit's Catch ends the whole Edit, and the items not yet added are never added.
        Item.ItemxPos = CLng(Field.Substring(0, 3))
        Item.ItemyPos = CLng(Field.Substring(3, 3))
        Item.ItemSize = CLng(Field.Substring(6, 1))
        ' Only "2" and "3" are read as middle and right; "1", "0" and any other character give
        ' left.
        Select Case Field.Substring(7, 1)
            Case "2"
                Item.ItemAlignment = FormularItem.eItemAlignment.Middle
            Case "3"
                Item.ItemAlignment = FormularItem.eItemAlignment.Right
            Case Else
                Item.ItemAlignment = FormularItem.eItemAlignment.Left
        End Select
        ' For example, "T" and code K give "TK"; ReadLabelPacking and DisplayArticleData split
        ' this type again.
        Item.ItemType = LabelType & Code
        ' Items are added in code order, packing item before total item, which is the order
        ' DisplayArticleData later walks.
        mLabelPacking.Body.Add(Item)
        Return 0
    End Function

    ''' <summary>
    ''' Takes over what the designer holds: number, name, description, height, the scale's texts and
    ''' the place of every field. A field with no item is emptied.
    ''' </summary>
    Private Function ReadLabelPacking() As Long
        With mLabelPacking
            ' Taken from the designer, but mLabelPacking_SaveLabel then replaces name and
            ' description with its event arguments.
            mName = .Name
            mLabelDescription = .Description
            ' For example, a designer height of 45 is stored as "45".
            mLabelHeight = .ItemHeight.ToString
            ' A designer number of 0 or below keeps the current label number.
            If .LabelNumber > 0 Then mNumber = .LabelNumber
            mText1 = .Text1
            mText2 = .Text2
            mText3 = .Text3
            mText4 = .Text4
            mText5 = .Text5
            mText6 = .Text6
            mText7 = .Text7
            mText8 = .Text8
            mText9 = .Text9
            mText10 = .Text10
        End With

        ' Every field is emptied first, so a field whose item was deleted in the designer is
        ' stored as "" and is not printed.
        For i As Integer = 0 To cFieldCodes.Length - 1
            CallByName(Me, mFieldNames(i), CallType.Let, "")
            CallByName(Me, "T" & mFieldNames(i), CallType.Let, "")
        Next

        For Each Item As FormularItem In mLabelPacking.Body
            Dim i As Integer = -1
            ' Only two-character types whose code is in cFieldCodes are read; other items leave no
            ' trace in the fields.
            If Len(Item.ItemType) = 2 Then i = cFieldCodes.IndexOf(Item.ItemType.Chars(1))
            If i >= 0 Then
                ' Rebuilds "xxxyyysa" with the alignment as enum value plus 1, which AddFieldItem
                ' reads back. A position above 999 or a two-digit size makes the field longer than
                ' 8, and the next Edit then skips it.
                Dim Field As String = Format(Item.ItemxPos, "000") & Format(Item.ItemyPos, "000") & Item.ItemSize.ToString & (CInt(Item.ItemAlignment) + 1).ToString
                ' Items whose first character is neither V nor T are ignored. When two items share
                ' a type, the later one in the body wins.
                Select Case Item.ItemType.Chars(0)
                    Case "V"c
                        CallByName(Me, mFieldNames(i), CallType.Let, Field)
                    Case "T"c
                        CallByName(Me, "T" & mFieldNames(i), CallType.Let, Field)
                End Select
            End If
        Next
        Return 0
    End Function

#End Region

#Region " Events "

    ''' <summary>
    ''' The designer's Save: stores the label as laid out, and the scale's texts with it.
    ''' </summary>
    Private Sub mLabelPacking_SaveLabel(ByVal LabelName As String, ByVal LabelDescription As String) Handles mLabelPacking.SaveLabel
        ' The designer's layout is read first, so the name and description from the event override
        ' what ReadLabelPacking took.
        ReadLabelPacking()
        mName = LabelName
        mLabelDescription = LabelDescription
        ' UpdateLabel sets OK, which the next line tests.
        PublicVariables.DataStore.UpdateLabel(Me)
        ' And evaluates both sides. The list is refreshed only when the main list is showing
        ' labels.
        If mOk And PublicVariables.EpCom.SelectedType = "LAB" Then PublicVariables.EpCom.ListLabels(frmMain.lvContent)
    End Sub

    ''' <summary>
    ''' The designer's Send: sends the label as laid out to the selected scale.
    ''' </summary>
    Private Sub mLabelPacking_SendLabel(ByVal LabelType As String) Handles mLabelPacking.SendLabel
        ' The layout on screen is taken over before sending, even if it was never saved; nothing
        ' is stored here.
        ReadLabelPacking()
        ' The label type comes from the designer event and is passed through unchanged.
        PublicVariables.EpCom.SendScalesLabelToScale(Me, PublicVariables.EpCom.SelectedScale, LabelType)
    End Sub

    ''' <summary>
    ''' The designer's Export: the label as laid out is shown in the print preview, then printed
    ''' on the default printer if the user says so.
    ''' </summary>
    Private Sub mLabelPacking_ExportLabel() Handles mLabelPacking.ExportLabel
        With mLabelPacking
            ' The first SetPrintStyle shows the preview.
            .OK = True
            .PrintWithPreview = True
            .SetPrintStyle()
            ' The question is a user-interface text with " ?" added, and the label name is the
            ' title. Only Yes prints.
            If MsgBox(PublicVariables.EpCom.MUI.UiText(1025) & " ?", MsgBoxStyle.YesNo, mName) = MsgBoxResult.Yes Then
                ' Preview is switched off so that the second SetPrintStyle prints.
                .PrintWithPreview = False
                .SetPrintStyle()
            End If
        End With
    End Sub

#End Region

End Class
