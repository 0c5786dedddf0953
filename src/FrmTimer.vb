' Placeholder until the timer form is written (issue 7).
Public Class FrmTimer
    Inherits Form
    Friend DataGridViewWorkDay As New DataGridView
    Friend DataGridViewDayTimerTab As New DataGridView
    Public Sub ReadWGTimer(ByVal buf(,) As Byte)
    End Sub
End Class
