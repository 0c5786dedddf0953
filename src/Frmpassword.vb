''' <summary>
''' An empty class body: the form declares no fields or handlers.
''' </summary>
Public Class Frmpassword
End Class
