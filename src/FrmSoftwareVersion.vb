' Placeholder until the form is written.
Public Class FrmSoftwareVersion
    Inherits Form
End Class
