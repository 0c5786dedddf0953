' Placeholder until the dialog is written (issue 5).
Public Class FrmAddScene
    Inherits Form
    Friend TextBox1 As New TextBox
End Class
