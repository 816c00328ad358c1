' Models a shop that owns a collection of sections and a tree node, and passes ticket
' notifications upward with the shop's id added. Events from cSections carry section and scale
' ids. cShop hands each one first to its ShopsEventHandler and then raises its own matching event,
' so listeners can subscribe to either. The three handler classes share one pattern: raising an
' event runs the subscribers, and an exception thrown by a subscriber is logged, clears OK and
' turns the return value from 0 into -1. Add, Update and SelectFromList open a modal form that
' holds this object, then read OK to decide whether to act.
Imports System.Windows.Forms


Public Class ShopsEventHandler

    Public Event NewTicket(ByVal ShopID As Int64, ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal Tickets As Tickets)
    Public Event TicketsReadingFinished(ByVal ShopID As Int64, ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal WithError As Boolean, ByVal ErrorNumber As Integer)
    ''' <summary>
    ''' Starts False and is set only through OK or by a failed raise, so a caller that checks it
    ''' after a failure has to reset it before the next raise.
    ''' </summary>
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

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

    ''' <summary>
    ''' RaiseEvent runs subscribers synchronously, so the Catch sees exceptions thrown inside their
    ''' handlers. With no subscribers nothing runs and 0 is returned.
    ''' </summary>
    Public Function RaiseTicketEvent(ByVal ShopID As Int64, ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal Tickets As Tickets) As Int64
        Try
            RaiseEvent NewTicket(ShopID, SectionID, ScaleID, Tickets)
            Return 0
        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("ShopsEventHandler.vb", "RaiseTicketEvent", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally

        End Try
    End Function

    ''' <summary>
    ''' WithError and ErrorNumber pass through unchanged. A -1 result means a subscriber threw, not
    ''' that the reading failed.
    ''' </summary>
    Public Function RaiseTicketsReadingFinishedEvent(ByVal ShopID As Int64, ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal WithError As Boolean, ByVal ErrorNumber As Integer) As Int64
        Try
            RaiseEvent TicketsReadingFinished(ShopID, SectionID, ScaleID, WithError, ErrorNumber)
            Return 0
        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("ScalesEventHandler.vb", "RaiseTicketsReadingFinishedEvent", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally

        End Try
    End Function


End Class


''' <summary>
''' Same pattern as ShopsEventHandler one level lower: events carry section and scale ids but no
''' shop id.
''' </summary>
Public Class SectionsEventHandler

    Public Event NewTicket(ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal Tickets As Tickets)
    Public Event TicketsReadingFinished(ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal WithError As Boolean, ByVal ErrorNumber As Integer)
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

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

    Public Function RaiseTicketEvent(ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal Tickets As Tickets) As Int64
        Try
            RaiseEvent NewTicket(SectionID, ScaleID, Tickets)
            Return 0
        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("CamerasEventHandler.vb", "RaiseTicketEvent", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally

        End Try
    End Function

    Public Function RaiseTicketsReadingFinishedEvent(ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal WithError As Boolean, ByVal ErrorNumber As Integer) As Int64
        Try
            RaiseEvent TicketsReadingFinished(SectionID, ScaleID, WithError, ErrorNumber)
            Return 0
        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("ScalesEventHandler.vb", "RaiseTicketsReadingFinishedEvent", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally

        End Try
    End Function


End Class

''' <summary>
''' Lowest level of the chain. Events carry only the scale id, and the ticket method is named
''' RaiseNewTicketEvent rather than RaiseTicketEvent.
''' </summary>
Public Class ScalesEventHandler

    Public Event NewTicket(ByVal ScaleID As Int64, ByVal Tickets As Tickets)
    Public Event TicketsReadingFinished(ByVal ScaleID As Int64, ByVal WithError As Boolean, ByVal ErrorNumber As Integer)
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"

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

    Public Function RaiseNewTicketEvent(ByVal ScaleID As Int64, ByVal Tickets As Tickets) As Int64
        Try
            RaiseEvent NewTicket(ScaleID, Tickets)
            Return 0
        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("ScalesEventHandler.vb", "RaiseNewTicketEvent", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally

        End Try
    End Function

    Public Function RaiseTicketsReadingFinishedEvent(ByVal ScaleID As Int64, ByVal WithError As Boolean, ByVal ErrorNumber As Integer) As Int64
        Try
            RaiseEvent TicketsReadingFinished(ScaleID, WithError, ErrorNumber)
            Return 0
        Catch Ex As Exception
            mOk = False
            iLog.SaveErrLog("ScalesEventHandler.vb", "RaiseTicketsReadingFinishedEvent", My.Computer.Name, My.User.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally

        End Try
    End Function


End Class


Public Class cShop

    Public Event NewTicket(ByVal ShopID As Int64, ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal Tickets As Tickets)
    Public Event TicketsReadingFinished(ByVal ShopID As Int64, ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal WithError As Boolean, ByVal ErrorNumber As Integer)
    ''' <summary>
    ''' Passed as ShopID in every relayed event and embedded in section node names.
    ''' </summary>
    Private mId As Int64
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mName As String
    ''' <summary>
    ''' WithEvents is what lets the Handles clauses below receive SectionAdd, NewTicket and
    ''' TicketsReadingFinished. The field is exposed read-only, so the subscription cannot be lost
    ''' by replacing it from outside.
    ''' </summary>
    Private WithEvents mSections As New cSections
    Private WithEvents mNode As New TreeNode
    ''' <summary>
    ''' Can be swapped through EventHandler. The relay handlers always use the current instance, so
    ''' subscribers of a replaced handler get no further events.
    ''' </summary>
    Private mEventHandler As New ShopsEventHandler
    Private mNodeExpanded As Boolean = False
    ''' <summary>
    ''' Hold the modal forms while Add, Update or SelectFromList has them open.
    ''' </summary>
    Private Formular As frmShop
    Private FormularList As frmShopsList

    Public Property NodeExpanded() As Boolean
        Get
            Return mNodeExpanded
        End Get
        Set(ByVal mNodeExpanded As Boolean)
            Me.mNodeExpanded = mNodeExpanded
        End Set
    End Property

    Public Property EventHandler() As ShopsEventHandler
        Get
            Return mEventHandler
        End Get
        Set(ByVal mEventHandler As ShopsEventHandler)
            Me.mEventHandler = mEventHandler
        End Set
    End Property

    Public Property Id() As Int64
        Get
            Return mId
        End Get
        Set(ByVal mId As Int64)
            ' mId is stored before the call so that GetDepartment sees the new id. Every
            ' assignment repeats the call, even one with the same value.
            Me.mId = mId
            DataStore.GetDepartment(Me)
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

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal mName As String)
            Me.mName = mName
        End Set
    End Property

    Public ReadOnly Property Sections() As cSections
        Get
            Return mSections
        End Get
    End Property

    Public Property Node() As TreeNode
        Get
            Return mNode
        End Get
        Set(ByVal mNode As TreeNode)
            Me.mNode = mNode
        End Set
    End Property

    Public Function Add() As Int64
        Try
            Formular = New frmShop("ADD")
            Formular.Shop = Me
            Formular.ShowDialog()
            Formular.Dispose()

            ' The form received this object through Shop, so OK is read after it closes. When OK
            ' is False nothing is stored.
            If mOk = True Then
                DataStore.AddShop(Me)
            Else
                'Do nothing
            End If

        Catch Ex As Exception
            iLog.SaveErrLog("cScale.vb", "Add", My.Computer.Name, AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            ' Leaves the result at 0 on success and keeps -1 when the Catch ran.
            If Add <> -1 Then Add = 0
        End Try

    End Function

    ''' <summary>
    ''' Shows the same form in UPDATE mode. Returns 0, or -1 if an exception was logged.
    ''' </summary>
    Public Function Update() As Int64
        Try

            Formular = New frmShop("UPDATE")
            Formular.Shop = Me
            Formular.ShowDialog()

            If mOk = True Then
                ' Only the tree label is refreshed here, copied from Name after the dialog.
                mNode.Text = Me.mName
            End If
            Formular.Dispose()
            Formular = Nothing
        Catch Ex As Exception
            iLog.SaveErrLog("cShop.vb", "Update", My.Computer.Name, AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
            Return -1
        Finally
            If Update <> -1 Then Update = 0
        End Try
    End Function

    ''' <summary>
    ''' No value is ever assigned to the result, so this returns 0 whether or not an exception was
    ''' logged.
    ''' </summary>
    Public Function SelectFromList() As Int64
        Try
            FormularList = New frmShopsList
            FormularList.Shop = Me
            ' Fills the form's list view before the dialog opens, so the user picks from what
            ' DataStore lists at that moment.
            DataStore.ListShops(FormularList.lvShops)
            FormularList.ShowDialog()
            ' GetShop receives this object only when OK is True after the dialog closes.
            If mOk = True Then
                DataStore.GetShop(Me)
            Else
                'do nothing
            End If
            FormularList.Dispose()
            FormularList = Nothing
        Catch Ex As Exception
            iLog.SaveErrLog("cScale.vb", "SelectFromList", My.Computer.Name, AppUser.Name, "0", "0", Ex.Source, Ex.Message, Nothing)
        Finally

        End Try


    End Function

    ''' <summary>
    ''' Wires each section added to the collection into the tree beneath this shop's node.
    ''' </summary>
    Private Sub mSections_SectionAdd(ByVal Section As cSection) Handles mSections.SectionAdd

        ' Encodes both ids in the node key. For example, section 7 in shop 3 gives "SEC<7>SHO<3>".
        Section.Node.Name = "SEC<" & Section.Id.ToString & ">SHO<" & Me.Id & ">"
        Section.Node.Text = Trim(Section.Name)
        ' The tag holds a breadcrumb path built from the untrimmed names. For example, shop
        ' "North" and section "Meat" give "North > Meat".
        Section.Node.Tag = Me.Name & " > " & Section.Name
        Section.Node.StateImageIndex = 1
        Section.Node.ContextMenuStrip = frmMain.cmsSection
        ' Adding to Me.Node means the section appears under whichever node is currently assigned
        ' through Node.
        Me.Node.Nodes.Add(Section.Node)

    End Sub

    ''' <summary>
    ''' The return value of RaiseTicketEvent is ignored. If a handler subscriber throws, the error
    ''' is logged there and this shop's own event is still raised afterward.
    ''' </summary>
    Private Sub mSections_NewTicket(ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal Tickets As Tickets) Handles mSections.NewTicket

        mEventHandler.RaiseTicketEvent(mId, SectionID, ScaleID, Tickets)
        RaiseEvent NewTicket(mId, SectionID, ScaleID, Tickets)

    End Sub

    ''' <summary>
    ''' Same order as for tickets: subscribers of the ShopsEventHandler are notified first, then
    ''' listeners of this shop's own event.
    ''' </summary>
    Private Sub mSections_TicketsReadingFinished(ByVal SectionID As Int64, ByVal ScaleID As Int64, ByVal WithError As Boolean, ByVal ErrorNumber As Integer) Handles mSections.TicketsReadingFinished
        mEventHandler.RaiseTicketsReadingFinishedEvent(mId, SectionID, ScaleID, WithError, ErrorNumber)
        RaiseEvent TicketsReadingFinished(mId, SectionID, ScaleID, WithError, ErrorNumber)
    End Sub
End Class
