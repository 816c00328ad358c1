' Holds the layout of a printable label (page offset, label size, a grid of rows and columns,
' spacing and label type) together with a collection of body items, and prints it through a
' PrintDocument. PrintFormular sends the document either to a preview dialog or straight to the
' printer. The PrintPage handler then draws the label outline and every body item whose type
' starts with the current label type. Events from the body collection are passed on under Body*
' names, and the Raise* methods let other code fire the label events. Methods log any exception,
' clear mOk and use -1 as their error value, and SetPrintStyle prints only while mOk is True.
Imports System.Drawing.Printing

Public Class cPrintForm
    Private mId As Long
    ''' <summary>
    ''' Starts False, and every Catch in the class sets it back to False; SetPrintStyle prints only
    ''' when it is True, so a caller has to set OK first, and set it again after any logged error.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mPageWidth As Long
    Private mPageHeight As Long
    Private mPageOffsetX As Long
    Private mItemHeight As Long
    Private mItemWidth As Long
    Private mPageOffsetY As Long
    Private mItemRowsCountOnPage As Long
    Private mItemColumnsCountOnPage As Long
    Private mSpaceXBetweenItems As Long
    Private mSpaceYBetweenItems As Long
    Private mName As String
    Private mDescription As String
    Private mTotalDescription As String
    Private mNote As String
    Private mPrinterName As String
    Private mAction As String = ""
    ''' <summary>
    ''' Declared WithEvents, so the Handles clauses at the end of the class follow whatever
    ''' collection this field holds, including one assigned through Body.
    ''' </summary>
    Private WithEvents mBody As New cFormularItems
    Private mPrintWithPreview As Boolean = False
    Private mPrintOnlySelected As Boolean = False
    Private mAllowDelete As Boolean = False
    Private mHasHeader As Boolean = False
    Private mHasFooter As Boolean = False
    ''' <summary>
    ''' Compared with the first character of each body item's ItemType in PrintPage; only items that
    ''' match are drawn.
    ''' </summary>
    Private mLabelType As String = "V"
    Private mLabelNumber As Integer
    ''' <summary>
    ''' Ten free text slots, set and read only through Text1 to Text10.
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
    Friend WithEvents TlacovyFormularPreview As PrintPreviewDialog
    ''' <summary>
    ''' The document printed or previewed by PrintFormular; its PrintPage event is handled by
    ''' TlacovyFormular_PrintPage below.
    ''' </summary>
    Public WithEvents TlacovyFormular As New PrintDocument
    Private mFormularPrintFormBodyItems As frmPrintFormBodyItems
    Private ObjectsOnPageCount As Long = 0
    Private CurrentPageObject As Long = 0
    Private CurrentMember As Long = 0
    Private Members As DataSet
    Private PrintObject As ePrintObject
    ''' <summary>
    ''' SaveLabel, SendLabel, ExportLabel and ShowArticle are raised only through the matching
    ''' Raise* methods below, which let other objects fire them.
    ''' </summary>
    Event SaveLabel(ByVal LabelName As String, ByVal LabelDescription As String)
    ''' <summary>
    ''' The Body* events are re-raised from the body collection's handlers at the end of the class.
    ''' </summary>
    Event BodyItemMouseUp(ByVal Item As FormularItem)
    Event BodyItemMoving(ByVal Item As FormularItem)
    Event BodyItemReleased(ByVal Item As FormularItem)
    Event BodyItemSelected(ByVal Item As FormularItem)
    Event FooterItemMoving(ByVal Item As FormularItem)
    Event FooterItemReleased(ByVal Item As FormularItem)
    Event FooterItemSelected(ByVal Item As FormularItem)
    Event HeaderItemMoving(ByVal Item As FormularItem)
    Event HeaderItemReleased(ByVal Item As FormularItem)
    Event HeaderItemSelected(ByVal Item As FormularItem)
    Event SendLabel(ByVal LabelType As String)
    Event ExportLabel()
    Event ShowArticle()

    Private Enum ePrintObject
        Text = 0
        Rectangle = 1
        Circle = 2
        Line = 3
        Picture = 4
    End Enum

    ''' <summary>
    ''' Set by ShowPrintFormBodyItems and Nothing until that method has first run; each later call
    ''' replaces it with a new window.
    ''' </summary>
    Public ReadOnly Property FormularPrintFormBodyItems() As frmPrintFormBodyItems
        Get
            Return mFormularPrintFormBodyItems
        End Get
    End Property

    Public Property LabelNumber() As Integer
        Get
            Return mLabelNumber
        End Get
        Set(ByVal value As Integer)
            mLabelNumber = value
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


    ''' <summary>
    ''' Because the field is WithEvents, assigning a new collection detaches the Body* forwarding
    ''' handlers from the old one and attaches them to the new one.
    ''' </summary>
    Public Property Body() As cFormularItems
        Get
            Return mBody
        End Get
        Set(ByVal value As cFormularItems)
            mBody = value
        End Set
    End Property

    ''' <summary>
    ''' Must equal the first character of an item's ItemType for PrintPage to draw it; with the
    ''' default "V", only items whose type starts with V are printed.
    ''' </summary>
    Public Property LabelType() As String
        Get
            Return mLabelType
        End Get
        Set(ByVal value As String)
            mLabelType = value
        End Set
    End Property

    Public Property Id() As Long
        Get
            Return mId
        End Get
        Set(ByVal value As Long)
            mId = value
        End Set
    End Property

    ''' <summary>
    ''' The only place in the class that can set mOk to True, which SetPrintStyle requires before it
    ''' will print.
    ''' </summary>
    Public Property OK() As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return mVersion
        End Get
    End Property

    Public Property PageWidth() As Long
        Get
            Return mPageWidth
        End Get
        Set(ByVal value As Long)
            mPageWidth = value
        End Set
    End Property

    Public Property PageHeight() As Long
        Get
            Return mPageHeight
        End Get
        Set(ByVal value As Long)
            mPageHeight = value
        End Set
    End Property

    ''' <summary>
    ''' Label width in millimetres; together with ItemHeight it sizes the outline rectangle
    ''' PrintPage draws, e.g. 50 mm becomes about 196.9 hundredths of an inch.
    ''' </summary>
    Public Property ItemWidth() As Long
        Get
            Return mItemWidth
        End Get
        Set(ByVal value As Long)
            mItemWidth = value
        End Set
    End Property

    Public Property ItemHeight() As Long
        Get
            Return mItemHeight
        End Get
        Set(ByVal value As Long)
            mItemHeight = value
        End Set
    End Property

    ''' <summary>
    ''' Millimetres from the drawing origin to the label's left edge; PrintPage adds it to every
    ''' item's x position and multiplies by Mm, so 10 becomes about 39.4 units.
    ''' </summary>
    Public Property PageOffsetX() As Long
        Get
            Return mPageOffsetX
        End Get
        Set(ByVal value As Long)
            mPageOffsetX = value
        End Set
    End Property

    Public Property PageOffsetY() As Long
        Get
            Return mPageOffsetY
        End Get
        Set(ByVal value As Long)
            mPageOffsetY = value
        End Set
    End Property

    ''' <summary>
    ''' Multiplied by ItemColumnsCountOnPage in PrintFormular to give ObjectsOnPageCount.
    ''' </summary>
    Public Property ItemRowsCountOnPage() As Long
        Get
            Return mItemRowsCountOnPage
        End Get
        Set(ByVal value As Long)
            mItemRowsCountOnPage = value
        End Set
    End Property

    Public Property ItemColumnsCountOnPage() As Long
        Get
            Return mItemColumnsCountOnPage
        End Get
        Set(ByVal value As Long)
            mItemColumnsCountOnPage = value
        End Set
    End Property

    Public Property SpaceXBetweenItems() As Long
        Get
            Return mSpaceXBetweenItems
        End Get
        Set(ByVal value As Long)
            mSpaceXBetweenItems = value
        End Set
    End Property

    Public Property SpaceYBetweenItems() As Long
        Get
            Return mSpaceYBetweenItems
        End Get
        Set(ByVal value As Long)
            mSpaceYBetweenItems = value
        End Set
    End Property

    Public Property TotalDescription() As String
        Get
            Return mTotalDescription
        End Get
        Set(ByVal value As String)
            mTotalDescription = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return mDescription
        End Get
        Set(ByVal value As String)
            mDescription = value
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

    Public Property Note() As String
        Get
            Return mNote
        End Get
        Set(ByVal value As String)
            mNote = value
        End Set
    End Property

    Public ReadOnly Property Action() As String
        Get
            Return mAction
        End Get
    End Property

    ''' <summary>
    ''' Chooses in PrintFormular between the preview dialog (True) and direct printing (False, the
    ''' default).
    ''' </summary>
    Public Property PrintWithPreview As Boolean
        Get
            Return mPrintWithPreview
        End Get
        Set(ByVal value As Boolean)
            mPrintWithPreview = value
        End Set
    End Property

    Public Property PrintOnlySelected As Boolean
        Get
            Return mPrintOnlySelected
        End Get
        Set(ByVal value As Boolean)
            mPrintOnlySelected = value
        End Set
    End Property

    Public Property AllowDelete As Boolean
        Get
            Return mAllowDelete
        End Get
        Set(ByVal value As Boolean)
            mAllowDelete = value
        End Set
    End Property


    ''' <summary>
    ''' An exception thrown by any SaveLabel handler comes back through RaiseEvent, so it is caught
    ''' here, logged, clears mOk and makes the result -1.
    ''' </summary>
    Public Function RaiseSaveLabelEvent(ByVal LabelName As String, ByVal LabelDescription As String) As Long
        Try
            RaiseEvent SaveLabel(LabelName, LabelDescription)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog(
             "FileName.vb",
             "RaiseSaveLabelEvent",
              My.Computer.Name,
              AppUser.Name,
                  "0",
                  "0",
                 ex.Source, ex.Message
                   )
            Return -1

        Finally
            ' The Return -1 in Catch has already stored -1 in the function's result when Finally
            ' runs, so this keeps -1 and turns anything else, such as the default 0 after success,
            ' into 0.
            If RaiseSaveLabelEvent <> -1 Then RaiseSaveLabelEvent = 0
        End Try
    End Function

    ''' <summary>
    ''' Raises ShowArticle with the same error handling and result rule as RaiseSaveLabelEvent.
    ''' </summary>
    Public Function RaiseShowArticleEvent() As Long
        Try
            RaiseEvent ShowArticle()
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog(
             "cPrintForm.vb",
             "RaiseShowArticleEvent",
              My.Computer.Name,
              AppUser.Name,
                  "0",
                  "0",
                 ex.Source, ex.Message
                   )
            Return -1

        Finally
            If RaiseShowArticleEvent <> -1 Then RaiseShowArticleEvent = 0
        End Try
    End Function

    ''' <summary>
    ''' The parameter hides the LabelType property inside this method, so handlers get the argument
    ''' as passed, not mLabelType.
    ''' </summary>
    Public Function RaiseSendLabelEvent(ByVal LabelType As String) As Long
        Try
            RaiseEvent SendLabel(LabelType)
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog(
             "FileName.vb",
             "RaiseSendLabelEvent",
              My.Computer.Name,
              AppUser.Name,
                  "0",
                  "0",
                 ex.Source, ex.Message
                   )
            Return -1

        Finally
            If RaiseSendLabelEvent <> -1 Then RaiseSendLabelEvent = 0
        End Try
    End Function

    ''' <summary>
    ''' Same pattern with no arguments: 0 after all ExportLabel handlers return, -1 after a logged
    ''' handler exception.
    ''' </summary>
    Public Function RaiseExportLabelEvent() As Long
        Try
            RaiseEvent ExportLabel()
        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog(
             "FileName.vb",
             "RaiseExportLabelEvent",
              My.Computer.Name,
              AppUser.Name,
                  "0",
                  "0",
                 ex.Source, ex.Message
                   )
            Return -1

        Finally
            If RaiseExportLabelEvent <> -1 Then RaiseExportLabelEvent = 0
        End Try
    End Function

    Public Function Add() As Long
        Try


        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPrintForm.vb",
                 "Add",
                 My.Computer.Name,
                 AppUser.Name,
                 Err.Erl,
                 "0",
                 ex.Source, ex.Message
                 )
            Return -1

        Finally
            Add = 0
        End Try

    End Function

    Public Function Update() As Long
        Try

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPrintForm.vb",
                 "Update",
                 My.Computer.Name,
                 AppUser.Name,
                 Err.Erl,
                 "0",
                 ex.Source, ex.Message
                 )
            Return -1

        Finally
            Update = 0
        End Try

    End Function

    Public Function ReadParameters(Optional ByVal PrintFormID As Long = 0) As Long
        Try
            ' Only the ID is stored; called without an argument, mId becomes 0.
            mId = PrintFormID

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPrintForm.vb",
                 "ReadParameters",
                 My.Computer.Name,
                 AppUser.Name,
                 Err.Erl,
                 "0",
                 ex.Source, ex.Message
                 )
            Return -1

        Finally
            ReadParameters = 0
        End Try

    End Function

    Public Function ReadFormularBodyItems(Optional ByVal ID As Long = 0) As Long
        Try


        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog(
             "FileName.vb",
             "ReadFormularBodyItems",
              My.Computer.Name,
              AppUser.Name,
                  Err.Erl,
                  "0",
                 ex.Source, ex.Message
                   )
            Return -1

        Finally
            ReadFormularBodyItems = 0
        End Try
    End Function

    ''' <summary>
    ''' Each call builds a new designer window, sizes it, loads the body items, attaches this object
    ''' as its PrintForm and shows it modelessly, so the method returns while the window stays open.
    ''' </summary>
    Public Function ShowPrintFormBodyItems() As Long
        Try

            mFormularPrintFormBodyItems = New frmPrintFormBodyItems

            ' The window is 100 smaller than the main window in each direction, e.g. 1200 by 800
            ' gives 1100 by 700.
            mFormularPrintFormBodyItems.Width = frmMain.Width - 100
            mFormularPrintFormBodyItems.Height = frmMain.Height - 100

            ReadFormularBodyItems()

            mFormularPrintFormBodyItems.PrintForm = Me
            mFormularPrintFormBodyItems.Show()

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPrintForm.vb",
                 "ShowPrintFormBodyItems",
                 My.Computer.Name,
                 AppUser.Name,
                 Err.Erl,
                 "0",
                 ex.Source, ex.Message
                 )
            Return -1

        Finally
            If ShowPrintFormBodyItems <> -1 Then ShowPrintFormBodyItems = 0
        End Try

    End Function

    ''' <summary>
    ''' Returns True only when callBackData is IntPtr.Zero, and False for any other pointer.
    ''' </summary>
    Private Function DrawImageCallback(ByVal callBackData As IntPtr) As Boolean
        If callBackData.Equals(IntPtr.Zero) Then : Return True
        Else : Return False
        End If

    End Function

    Public Function SetPrintStyle() As Long
        Try
            ' With mOk False nothing is printed and the method still returns 0; the result of
            ' PrintFormular is not passed on.
            If mOk Then : PrintFormular()
            Else
            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPrintForm.vb",
                 "SetPrintStyle",
                 My.Computer.Name,
                 AppUser.Name,
                 Err.Erl,
                 "0",
                 ex.Source, ex.Message
                 )
            Return -1

        Finally
            If SetPrintStyle <> -1 Then SetPrintStyle = 0
        End Try

    End Function

    ''' <summary>
    ''' Resets the per-print counters, loads the body items, then renders TlacovyFormular either
    ''' into a preview window or to the printer.
    ''' </summary>
    Public Function PrintFormular() As Long
        ' Rows times columns, e.g. 3 rows of 4 columns give 12. This step and the resets below run
        ' before the Try, so an exception from them reaches the caller instead of the log.
        ObjectsOnPageCount = mItemRowsCountOnPage * mItemColumnsCountOnPage
        CurrentPageObject = 0
        CurrentMember = 0
        ReadFormularBodyItems()

        Try
            ' The preview dialog calls the document's PrintPage handler itself to render the
            ' pages, and ShowDialog blocks until the user closes it; Using then disposes the
            ' dialog.
            If mPrintWithPreview Then
                Using PreviewDialog As New PrintPreviewDialog
                    PreviewDialog.Document = TlacovyFormular
                    PreviewDialog.ShowDialog()
                End Using
            Else
                ' A document shown in the preview keeps the preview's controller: set the printer's.
                TlacovyFormular.PrintController = New StandardPrintController
                ' StandardPrintController sends the pages to the printer without the status dialog
                ' a PrintDocument shows by default.
                TlacovyFormular.Print()
            End If

        Catch ex As Exception
            mOk = False
            iLog.SaveErrLog("cPrintForm.vb",
                 "PrintFormular",
                 My.Computer.Name,
                 AppUser.Name,
                 Err.Erl,
                 "0",
                 ex.Source, ex.Message
                 )
            Return -1

        Finally
            If PrintFormular <> -1 Then PrintFormular = 0
        End Try
    End Function

    ''' <summary>
    ''' Draws the label on the page (in hundredths of an inch, Mm to the mm) from the page offset:
    ''' its outline and each body item of the label type shown, placed by its alignment as in the
    ''' designer, with its text in a fixed-pitch font of 3 mm (the designer's pitch). The text goes
    ''' in as outlines, which place it alike on the printer and in the preview.
    ''' </summary>
    Private Sub TlacovyFormular_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles TlacovyFormular.PrintPage
        ' Hundredths of an inch per millimetre, about 3.937: an offset of 10 mm becomes 39.37
        ' units and the 3 mm font about 11.81.
        Const Mm As Single = 100 / 25.4F
        Try
            ' The outline is drawn before any item, so text lies on top of it; e.g. an offset of 5
            ' by 5 mm with a 50 by 30 mm label gives a rectangle at about 19.7, 19.7 sized 196.9
            ' by 118.1.
            e.Graphics.DrawRectangle(Pens.Black, mPageOffsetX * Mm, mPageOffsetY * Mm, mItemWidth * Mm, mItemHeight * Mm)
            For Each Item As FormularItem In mBody
                ' Strings.Left takes only the first character, so an item of type "VX" still
                ' matches the label type "V".
                If Strings.Left(Item.ItemType, 1) = mLabelType Then
                    ' The path and the string format are disposed after each item, so nothing
                    ' carries over between items or pages.
                    Using ItemText As New Drawing2D.GraphicsPath, Placing As New StringFormat
                        ' The cast reads ItemAlignment as a StringAlignment number: 0 Near, 1
                        ' Center, 2 Far. This starts the text at the item's x point, centres it on
                        ' that point or ends it there.
                        Placing.Alignment = CType(Item.ItemAlignment, StringAlignment)
                        ' Item positions are millimetres from the label's corner, so the page
                        ' offset is added before converting: an item at 12, 4 mm on a label at 5,
                        ' 5 mm lands at about 66.9, 35.4.
                        ItemText.AddString(Item.ItemText, FontFamily.GenericMonospace, FontStyle.Regular, 3 * Mm, New PointF((mPageOffsetX + Item.ItemxPos) * Mm, (mPageOffsetY + Item.ItemyPos) * Mm), Placing)
                        ' Filling the outline path draws the text as shapes rather than through
                        ' DrawString, so it needs no brush for text rendering and no font object
                        ' to dispose.
                        e.Graphics.FillPath(Brushes.Black, ItemText)
                    End Using
                End If
            Next
            ' Every print job ends after this single page.
            e.HasMorePages = False
        Catch ex As Exception
            mOk = False
            ' The error is logged and not rethrown, so the page is output with whatever was drawn
            ' before it, and HasMorePages keeps its default of False, which ends the job.
            iLog.SaveErrLog("cPrintForm.vb", "TlacovyFormular_PrintPage", My.Computer.Name, AppUser.Name, "0", "0", ex.Source, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The body collection's events are passed on under Body* names, so a window listening to this
    ''' object gets them without subscribing to the collection itself.
    ''' </summary>
    Private Sub mBody_ItemMouseUp(ByVal Item As FormularItem) Handles mBody.ItemMouseUp
        RaiseEvent BodyItemMouseUp(Item)
    End Sub

    Private Sub mBody_ItemMoving(ByVal Item As FormularItem) Handles mBody.ItemMoving
        RaiseEvent BodyItemMoving(Item)
    End Sub

    Private Sub mBody_ItemReleased(ByVal Item As FormularItem) Handles mBody.ItemReleased
        RaiseEvent BodyItemReleased(Item)
    End Sub

    Private Sub mBody_ItemSelected(ByVal Item As FormularItem) Handles mBody.ItemSelected
        RaiseEvent BodyItemSelected(Item)
    End Sub

End Class
