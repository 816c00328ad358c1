''' <summary>
''' EventArgs subclass that passes one settable integer Index to handlers.
''' </summary>
Public Class ImportColumnEventArgs
	Inherits EventArgs
	Public Property Index As Integer
End Class
