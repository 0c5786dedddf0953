' Placeholder until the form is written.
Public Class FrmLEDBG
    Inherits Form
End Class
