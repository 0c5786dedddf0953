' Placeholder until the form is written.
Public Class FrmAddDevice
    Inherits Form
End Class
