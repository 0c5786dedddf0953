' Placeholder until the form is written.
Public Class Frmpassword
    Inherits Form
End Class
