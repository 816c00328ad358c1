' Represents a piece of text placed on the designer canvas, with its own font, text colour,
' background colour and padding, and paints itself scaled by a zoom factor. Changing the text or
' the font remeasures the text into the inherited Size, then asks the owning canvas to repaint, so
' the selection rectangle and hit area follow the text. Draw remeasures again with the Graphics it
' is given before filling the background. That keeps Size current at paint time even when no
' canvas was attached when the text changed.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization

<Serializable>
Public Class TextObject
    Inherits DesignerObject
    Private mOk As Boolean = False
    Private mVersion As String = "1.0.0.0"
    Private mKey As String = ""
    Private mName As String = ""
    Private mCanvas As DesignerCanvas
    Private mColor As Color = Color.Black
    Private mBackColor As Color = Color.Yellow
    Private mPadding As SizeF = New SizeF(4, 4)
    Private _font As Font = New Font("Arial", 12)
    Private _textValue As String = "Sample"

    Private mEditable As Boolean = True

    Public Property Editable As Boolean
        Get
            Return mEditable
        End Get
        Set(value As Boolean)
            mEditable = value
        End Set
    End Property

    Public Property OK As Boolean
        Get
            Return mOk
        End Get
        Set(ByVal value As Boolean)
            mOk = value
        End Set
    End Property

    Public ReadOnly Property Version As String
        Get
            Return mVersion
        End Get
    End Property

    Public Property Name As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property

    Public Property Key As String
        Get
            Return mKey
        End Get
        Set(ByVal value As String)
            mKey = value
        End Set
    End Property


    ''' <summary>
    ''' Excluded from XML serialization, so an object read back from XML has no canvas until the
    ''' designer assigns one. Until then the Font and TextValue setters can neither measure the text
    ''' nor trigger a repaint.
    ''' </summary>
    <XmlIgnore>
    Public Property Canvas As DesignerCanvas
        Get
            Return mCanvas
        End Get
        Set
            mCanvas = Value
        End Set
    End Property

    Public Property Color As Color
        Get
            Return mColor
        End Get
        Set
            mColor = Value
        End Set
    End Property

    Public Property BackColor As Color
        Get
            Return mBackColor
        End Get
        Set
            mBackColor = Value
        End Set
    End Property

    Public Property Padding As SizeF
        Get
            Return mPadding
        End Get
        Set
            mPadding = Value
        End Set
    End Property

    Public Property Font As Font
        Get
            Return _font
        End Get
        Set(value As Font)
            ' Compares references, not font attributes. Assigning a new Font instance with the
            ' same family, size and style still remeasures and repaints.
            If value Is _font Then Exit Property

            _font = value

            ' Ako koristiš Size za layout, tu ažuriraj
            UpdateSize()

            ' Redraw
            mCanvas?.Invalidate()

        End Set
    End Property

    Public Property TextValue As String
        Get
            Return _textValue
        End Get
        Set(value As String)
            ' Visual Basic string equality treats Nothing and an empty string as equal. Setting
            ' Nothing while the text is empty, or the reverse, therefore returns here without
            ' storing the new value.
            If value = _textValue Then Exit Property

            _textValue = value

            ' Ako koristiš Size za layout, tu ažuriraj
            UpdateSize()

            ' Redraw
            mCanvas?.Invalidate()

        End Set
    End Property

    Private Function Initialize() As Long
        Try
            PerformLocalization()

            Return 0
        Catch ex As Exception
            'FEHLERTEXT:Textobjekt kann nicht angelegt werden
            Dim E As Exception = ex
            mOk = False
            E = Nothing
            Return -1
        Finally

        End Try
    End Function

    Private Function PerformLocalization() As Long
        Try

            Return 0
        Catch ex As Exception
            'FEHLER IM PROGRAMM:Fehler bei der Lokalisierung
            Dim E As Exception = ex
            mOk = False
            E = Nothing
            Return -1
        Finally

        End Try
    End Function

    Public Overrides Function Clone() As DesignerObject
        Dim ClonedObject As TextObject = MyBase.MemberwiseClone()
        With ClonedObject
            .Location = Location
            .Size = Size
            .TextValue = TextValue
            .Font = Font
            .Color = Color
            .BackColor = BackColor
            .Padding = Padding
        End With
        Return Me.MemberwiseClone()

    End Function

    Public Overrides Function ToString() As String
        Return "T:" & mName
    End Function

    ''' <summary>
    ''' Returns a shallow copy, so the copy shares reference members such as Font and Canvas with
    ''' this object. If cloning throws, the original is marked not OK and Nothing is returned, so
    ''' callers must check the result before using it.
    ''' </summary>
    Public Function Copy() As TextObject
        Try
            Copy = MyBase.MemberwiseClone
            Exit Function
        Catch ex As Exception
            'FEHLERTEXT:Fehler beim Kopieren eines TEXT-Objekts in Copy
            Dim E As Exception = ex
            mOk = False
            E = Nothing
            Copy = Nothing
            Exit Function
        Finally

        End Try
    End Function

    Private Function PerformDebugReport() As Long
        Try
            Debug.Print("TextObject.vb")
            Return 0
        Catch ex As Exception
            Dim E As Exception = ex
            mOk = False
            E = Nothing
            Return -1
        Finally
        End Try
    End Function

    Public Sub New()
        Initialize()

    End Sub

    ''' <summary>
    ''' Uses the supplied Graphics when one is given. Otherwise it borrows one from the canvas and
    ''' disposes it afterwards. If neither exists, it returns and leaves Size unchanged. Measurement
    ''' uses the unzoomed Font, so Size holds the unzoomed text extent and drawing code multiplies
    ''' it by the zoom factor.
    ''' </summary>
    Sub UpdateSize(Optional g As Graphics = Nothing)
        ' Measure text with current Font and set Me.Size (used by drawing/selection/hit testing)
        Dim needsDispose As Boolean = False
        If g Is Nothing AndAlso Not Me.Canvas Is Nothing Then
            g = Me.Canvas.CreateGraphics()
            needsDispose = True
        End If
        If g Is Nothing Then Return
        Try
            Me.Size = g.MeasureString(Me.TextValue, Me.Font)
        Finally
            If needsDispose Then g.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Paints only when Visible. The font size is multiplied by zoom, so a 12 point font at zoom
    ''' 1.5 is drawn at 18 points. The background rectangle is the unzoomed measured Size times the
    ''' same factor, and the location is scaled the same way, so text and background stay aligned. A
    ''' Transparent BackColor skips the fill, locked objects get the lock icon, and selection
    ''' handles are drawn only for a single selection.
    ''' </summary>
    Public Overrides Sub Draw(g As Graphics, zoom As Single, Optional selected As Boolean = False, Optional MultiSelection As Boolean = False)
        If Not Me.Visible Then Exit Sub
        Using zoomedFont As New Font(Me.Font.FontFamily, Me.Font.Size * zoom, Me.Font.Style)
            UpdateSize(g)
            Dim rect As New RectangleF(Me.Location.X * zoom, Me.Location.Y * zoom, Me.Size.Width * zoom, Me.Size.Height * zoom)
            If Me.BackColor <> Color.Transparent Then
                Using brush As New SolidBrush(Me.BackColor)
                    g.FillRectangle(brush, rect)
                End Using
            End If
            Using brush As New SolidBrush(Me.Color)
                g.DrawString(Me.TextValue, zoomedFont, brush, Me.Location.X * zoom, Me.Location.Y * zoom)
            End Using
            If Me.Locked Then DrawLockIcon(g, zoom)
            If selected AndAlso Not MultiSelection Then DrawSelectionHandles(g, rect, zoom)
        End Using
    End Sub

End Class
