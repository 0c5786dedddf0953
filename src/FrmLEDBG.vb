''' <summary>
''' Sends a backlight level to one smart panel. Load lists every grid row whose type cell is 智能面板 as
''' "address type", and Button1 parses the address back from that text and sends it with the level
''' through frmMain.Data_Send.
''' </summary>
Public Class FrmLEDBG
    Private Sub FrmLEDBG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '只列出智能面板
        For i As Short = 0 To frmMain.DataGridView1.Rows.Count - 1
            If frmMain.DataGridView1.Rows(i).Cells(3).Value.ToString = "智能面板" Then
                ComboBox1.Items.Add(frmMain.DataGridView1.Rows(i).Cells(1).Value & " " & frmMain.DataGridView1.Rows(i).Cells(3).Value.ToString)
            End If
        Next
        If ComboBox1.Items.Count > 0 Then
            ComboBox1.SelectedIndex = 0
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        If ComboBox1.SelectedIndex < 0 Then
            MsgBox("请选择面板！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        Dim sStr As String = Trim(ComboBox1.Text)
        ' Everything before the first space is the address. Mid keeps the space, which the
        ' conversion to Short ignores. Example: "12 智能面板" gives 12.
        Dim II As Short = InStr(sStr, " ")
        Dim DevAddr As Short = Mid(sStr, 1, II)
        ' Byte 6 = 1 selects the backlight (2 is the curtain time), byte 7 the level 0 to 100.
        SerialPortSendBuffer(3) = 0
        SerialPortSendBuffer(4) = 122
        SerialPortSendBuffer(5) = DevAddr
        SerialPortSendBuffer(6) = 1
        SerialPortSendBuffer(7) = Val(NumericUpDown1.Text)
        ' The count 8 is one more than the last index set, 7.
        frmMain.Data_Send(8)
        MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
    End Sub
End Class
