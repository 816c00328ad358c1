''' <summary>
''' Declares a form class whose shown body defines no members or behavior.
''' </summary>
Public Class PLUSendForm
End Class
