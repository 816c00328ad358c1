' Serializable snapshot of an object's location, size and optional corner radius.
Imports System.Drawing

<Serializable>
Public Class TransformState
    Public Property Location As PointF
    Public Property Size As SizeF
    Public Property Radius As Single?
End Class
