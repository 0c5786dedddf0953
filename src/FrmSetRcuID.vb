' Placeholder until the main address form is written (issue 6).
Public Class FrmSetRcuID
    Inherits Form
    Public Sub GetRcuID(ByVal buf(,) As Byte)
    End Sub
End Class
