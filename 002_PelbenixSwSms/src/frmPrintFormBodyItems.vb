' Designer-attributed partial form class that declares tool-strip menu items, a drop-down button
' with two menu entries, and private state fields. WithEvents lets Handles clauses elsewhere in
' the class bind to these controls and to the cPrintForm instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrintFormBodyItems
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Menu items hold no instances until the designer's initialization code assigns them.
    ''' </summary>
    Friend WithEvents tsBtnAddFreeText6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBtnAddFreeText7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBtnAddFreeText8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBtnAddFreeText9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBtnAddFreeText10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBtnAddBatchNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBtnAddBarcode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsBtnSend As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExport As System.Windows.Forms.ToolStripMenuItem

    Private mId As Long
    Private mOk As Boolean

    Private mVersion As String
    ''' <summary>
    ''' Dim at class level is Private; WithEvents rebinds its Handles clauses whenever the field is
    ''' reassigned.
    ''' </summary>
    Dim WithEvents mPrintForm As cPrintForm
    Private itemOrientation As PublicVariables.eOrientation
    Private pageOrientation As PublicVariables.eOrientation
    Private myCoef As Double
    Private myTempItem As FormularItem
    Private ReleasingObject As Boolean
    ''' <summary>
    ''' Only mZoom has an initializer (1); the other fields start at 0, False or Nothing.
    ''' </summary>
    Private mZoom As Decimal = 1
    Private FreeXPosition As Double

    Private tmpCoef As Double
    Private tmpWidth As Double

End Class
