' A dialog in which the user picks one of the numbered fonts in a sample picture with radio
' buttons, and the choice is reported back through a cFonts object that the caller supplies. On
' load, each radio button directly inside Panel2 is given one shared CheckedChanged handler. That
' handler writes the numeric suffix of the checked button's name into the object's Number. OK and
' Cancel set the object's OK flag and close the form. The Fonts property must be set before the
' form loads, because every handler dereferences it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFonts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton80 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton79 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton78 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton77 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton76 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton75 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton74 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton73 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton72 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton71 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton70 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton69 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton68 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton67 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton66 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton65 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton64 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton63 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton62 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton61 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton60 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton59 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton58 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton57 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton56 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton55 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton54 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton53 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton52 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton51 As Windows.Forms.RadioButton

    Dim mId As Long
    Dim mOk As Boolean
    Dim mVersion As String
    ''' <summary>
    ''' This is the result object that the caller owns. The form only writes to it and never creates
    ''' one.
    ''' </summary>
    Dim mFonts As cFonts

    Public Property Fonts() As cFonts
        Get
            Return mFonts
        End Get
        Set(ByVal value As cFonts)
            mFonts = value
        End Set
    End Property

    Private Sub frmFonts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' RadioButtonN stands beside font N in the sample picture.
        For Each FontButton As RadioButton In Panel2.Controls.OfType(Of RadioButton)()
            ' OfType looks only at the direct children of Panel2, so a radio button inside a
            ' nested container or elsewhere on the form never updates Number.
            AddHandler FontButton.CheckedChanged, AddressOf FontButton_CheckedChanged
        Next
    End Sub

    Private Sub FontButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FontButton As RadioButton = CType(sender, RadioButton)
        ' Checking one button also unchecks the previous one, and both raise this event, so the
        ' Checked test keeps only the new choice. The suffix comes from the name, so RadioButton75
        ' gives "75". Renaming a button changes the font number it reports.
        If FontButton.Checked Then mFonts.Number = FontButton.Name.Substring("RadioButton".Length)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        mFonts.OK = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Number has already been written by any clicks made before Cancel, so the caller must
        ' read OK before trusting Number.
        mFonts.OK = False
        Me.Close()
    End Sub
End Class
