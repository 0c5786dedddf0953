''' <summary>
''' Runs a device search over the shared link and lists each device that answers. ToolStripButton1
''' clears the grid, writes a search command into SerialPortSendBuffer, sends it through
''' frmMain.Data_Send and starts Timer1 at one-second ticks. DeviceListAdd receives reply frames,
''' adds one grid row per device and resets TimerOverTimeCnt to zero, so the search lasts while
''' replies keep coming. A reply whose byte 5 is 0x80 or higher sets the count to 6 instead, so the
''' next tick ends the search. Timer1_Tick ends the search after six quiet ticks and restores
''' frmMain's receive timer. ToolStripButton2 sends a different command, hands over to
''' frmMain.DeviceListAdd and closes the form.
''' </summary>
Public Class FrmSearch
    ''' <summary>
    ''' Counts Timer1 ticks since the last device reply. DeviceListAdd sets it to 0 after a device
    ''' reply or to 6 after the end marker.
    ''' </summary>
    Dim TimerOverTimeCnt As Short
    '不管什么串口都要搜索
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The search is refused while frmMain's progress bar shows that a save is in progress.
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        DataGridView1.Rows.Clear()
        ' Bytes 3 to 5 carry the command (0, 1, 0). ToolStripButton2 sends the same bytes except
        ' for byte 5.
        SerialPortSendBuffer(3) = 0
        SerialPortSendBuffer(4) = 1
        SerialPortSendBuffer(5) = 0
        frmMain.Data_Send(6)

        ToolStripButton1.Enabled = False
        Timer1.Enabled = True
        Timer1.Interval = 1000
        ToolStripButton2.Enabled = True
        SerialPortRevStatus = 0 '清空接收数据
        ' Over a socket, frmMain.TimerRcvData polls every 1 ms during the search. Timer1_Tick sets
        ' it back to 500 ms.
        If SocketConnectState Then
            frmMain.TimerRcvData.Enabled = True
            frmMain.TimerRcvData.Interval = 1
        End If
    End Sub
    '搜索设备，发现设备
    Public Sub DeviceListAdd(ByVal pBuf(,) As Byte)
        ' The end marker sets the count to 6, so the next tick makes it 7, which exceeds 5 and
        ' finishes the search within about a second.
        If pBuf(0, 5) >= &H80 Then
            ToolStripButton1.Enabled = True
            Timer1.Enabled = True
            TimerOverTimeCnt = 6
            Exit Sub
        Else
            TimerOverTimeCnt = 0
        End If

        Dim InputCount As Integer
        Dim DeviceTypeName As String = " "
        Dim Version As String
        Dim OutputCount As Integer
        Dim DeviceNumber As Integer

        ' Bytes 6 and 7 form a big-endian number: 0x01 and 0x2C give 300.
        DeviceNumber = pBuf(0, 6) * &H100 + pBuf(0, 7)
        frmMain.DeviceNumberToDeviceTypeName(DeviceNumber, DeviceTypeName, InputCount, OutputCount)
        ' Bytes 8 to 11 become two-digit hex. For example, 0x01, 0x02, 0x03 and 0x04 give
        ' "0102-03-04".
        Version = String.Format("{0:X2}", pBuf(0, 8)) + String.Format("{0:X2}", pBuf(0, 9)) + "-" + String.Format("{0:X2}", pBuf(0, 10)) + "-" + String.Format("{0:X2}", pBuf(0, 11))

        DataGridView1.Rows.Add()
        ' Count is read after the row is added, so column 0 is a 1-based row number.
        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count
        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = pBuf(0, 5)
        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = DeviceNumber
        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value = DeviceTypeName
        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(4).Value = Version
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        SerialPortSendBuffer(3) = 0
        SerialPortSendBuffer(4) = 1
        SerialPortSendBuffer(5) = 2
        frmMain.Data_Send(6)
        SerialPortRevStatus = 0 '清空接收数据
        ToolStripButton2.Enabled = False

        frmMain.DeviceListAdd()
        Me.Close()


    End Sub

    Private Sub FrmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.Rows.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Device replies reset the count, so the search stops only after six consecutive
        ' one-second ticks without a device reply.
        TimerOverTimeCnt += 1
        If TimerOverTimeCnt > 5 Then
            SerialPortRevStatus = 0 '清空接收数据
            TimerOverTimeCnt = 0
            ToolStripButton1.Enabled = True
            Timer1.Enabled = False
            ' Restores frmMain's normal 500 ms polling and clears TcpRevGetDataFlg once the search
            ' is over.
            If SocketConnectState Then
                frmMain.TimerRcvData.Enabled = False
                frmMain.TimerRcvData.Interval = 500
                TcpRevGetDataFlg = False

            End If
            MsgBox("搜索完成！", MsgBoxStyle.Information, "提示！")

        End If
    End Sub

End Class
