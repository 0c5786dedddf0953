''' <summary>
''' Reads and sets the main address with &amp;HB2 frames. Byte 5 is 0 for a read, and 1 for a write
''' that carries the new value in byte 6. The read reply reaches the form through GetRcuID.
''' </summary>
Public Class FrmSetRcuID
    '读取主地址
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A visible progress bar means another save is running.
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        SerialPortSendBuffer(3) = 0
        SerialPortSendBuffer(4) = &HB2
        SerialPortSendBuffer(5) = 0
        frmMain.Data_Send(6)
    End Sub

    '设置主地址
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        SerialPortSendBuffer(3) = 0
        SerialPortSendBuffer(4) = &HB2
        SerialPortSendBuffer(5) = 1
        SerialPortSendBuffer(6) = Val(NumericUpDown1.Text)
        frmMain.Data_Send(7)
        MsgBox("设置成功！", MsgBoxStyle.Information, "提示！")
    End Sub

    ''' <summary>
    ''' B2 reply: byte 4 of row 0 holds the main address.
    ''' </summary>
    Public Sub GetRcuID(ByVal buf(,) As Byte)
        ' A value outside NumericUpDown1's Minimum to Maximum range makes this assignment throw.
        NumericUpDown1.Value = buf(0, 4)
    End Sub
End Class
