' Uploads a .bin firmware file to one networked device in framed packets of up to 1024 bytes and
' sends the device's bootloader commands. The user opens a file and presses the bootloader button,
' which starts a Timer2 countdown that enables sending for a few seconds. Timer1 then sends one
' packet per tick, and Rev_updata, which handles the device's replies, moves the shared sendState
' on so that Timer1 either sends the next packet or, after the last one, the restart command.
' Commands go through the shared SerialPortSendBuffer and frmMain.Data_Send with the target MAC in
' bytes 6 to 17, while file packets go straight to the socket through updata_Send.
Imports System.IO
Imports System.Net.Sockets

Public Class FrmUpdata
    ''' <summary>
    ''' Holds a value from 0 to 3 with the meanings given in Timer1_Tick's summary;
    ''' Buttonsend_Click, Rev_updata and Timer1_Tick all write it.
    ''' </summary>
    Dim sendState As Short = 0                         '发送状态
    ''' <summary>
    ''' File offset of the next packet. It grows by 1024 for each full packet and is reset to 0
    ''' after the last packet, so the next upload starts at the beginning of the file.
    ''' </summary>
    Dim byteslen As Long = 0                        '发送数据长度
    ''' <summary>
    ''' Bounds 0 to 12 give 13 elements, but each command copies only indexes 0 to 11.
    ''' </summary>
    Public DeviceMac(12) As Byte                    '表示欲更新的设备mac号
    Dim upgrade As Boolean = False                  '是否正在更新
    ''' <summary>
    ''' Set at the end of FrmUpdata_Load and cleared when the form's handle is destroyed.
    ''' </summary>
    Public showflag As Boolean = False              '防止一次打开多个

    Private Sub Buttonopen_Click(sender As System.Object, e As System.EventArgs) Handles Buttonopen.Click
        '打开文件
        If (OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            Dim str As String
            str = OpenFileDialog1.FileName
            ' Only the exact lowercase or uppercase extension passes, so a mixed-case name such as
            ' ".Bin" is rejected and the previous path stays.
            If (System.IO.Path.GetExtension(str) <> ".bin" And System.IO.Path.GetExtension(str) <> ".BIN") Then
                MsgBox("请选择.bin的下载文件！", MsgBoxStyle.Information, "提示！")
                Exit Sub
            End If
            TextBoxdir.Text = str
        End If
    End Sub

    Private Sub Buttonsend_Click(sender As System.Object, e As System.EventArgs) Handles Buttonsend.Click
        '发送


        If (SocketConnectState = False) Then
            ' Timer1 is stopped when the socket is down, so no packet gets read.
            Timer1.Interval = 1000
            Timer1.Enabled = False
            MsgBox("端口关闭！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If


        If (TextBoxdir.Text = "") Then
            MsgBox("请选择下载文件！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If

        upgrade = True     '正在升级

        Button1.Enabled = False '禁止启动
        ' A 10 ms interval with sendState 0 makes the first tick send the first packet almost at
        ' once.
        Timer1.Enabled = True
        Timer1.Interval = 10

        sendState = 0               '第一包数据
        Timer2.Interval = 1000
        ' Stops the Timer2 countdown so it cannot later disable Buttonsend or re-enable
        ' Buttonbootloader during the upload.
        Timer2.Enabled = False
        Buttonsend.Enabled = False
        byteslen = 0
    End Sub

    Public Sub Rev_updata(ByVal buf As Byte(,))
        '升级接收数据终端解析
        If (buf(0, 4) = &H1) Then
            Dim total As Long = 0
            ' Bytes 5 to 8 form a big-endian count. For example, 0,0,8,0 gives 2048, which is
            ' shown as bytes received.
            total = buf(0, 5) * 256 * 256 * 256 + buf(0, 6) * 256 * 256 + buf(0, 7) * 256 + buf(0, 8)
            Label1.Text = CStr(total) + "byte"

            ' An acknowledgement in state 1 returns to state 0 and sends the next packet after 10
            ' ms. In state 2 it moves to state 3, and the restart command follows 4000 ms later.
            ' In state 0 or 3 an acknowledgement changes nothing.
            If (sendState = 1) Then
                sendState = 0
                Timer1.Enabled = True
                Timer1.Interval = 10
            ElseIf (sendState = 2) Then
                sendState = 3
                Timer1.Enabled = True
                Timer1.Interval = 4000
            End If
        End If

    End Sub

    ''' <summary>
    ''' Upload state machine driven by sendState. 0 means send the next packet. 1 or 2 means a packet
    ''' is waiting for its acknowledgement. 3 means the last packet was confirmed, so the restart
    ''' command is sent. If the timer fires while still in state 1 or 2, 3500 ms passed with no
    ''' acknowledgement and the update fails.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        '分包发送数据
        Dim br As BinaryReader
        Dim length As Short
        Dim buf() As Byte
        Dim fs As System.IO.FileStream

        If (sendState = 1 Or sendState = 2) Then
            Timer1.Enabled = False
            Timer1.Interval = 100
            ProgressBarUpdata.Value = 0
            Buttonbootloader.Enabled = True
            Buttonsend.Enabled = False
            TextBoxrcv.Text = TextBoxrcv.Text + "更新失败！" & vbCrLf
            Exit Sub
        ElseIf (sendState = 3) Then
            sendState = 0
            ' Command 0xEE 0x03 with the MAC follows the confirmed last packet, and afterwards
            ' Button1 is enabled.
            SerialPortSendBuffer(4) = &HEE
            SerialPortSendBuffer(5) = &H3
            For i = 0 To 11
                SerialPortSendBuffer(6 + i) = DeviceMac(i)
            Next
            frmMain.Data_Send(18)

            Timer1.Enabled = False
            ProgressBarUpdata.Value = 0
            Button1.Enabled = True
            TextBoxrcv.Text = TextBoxrcv.Text + "发送完成，请检查接收到的数据与源文件数据大小一致。" & vbCrLf
            Buttonbootloader.Enabled = True
            Buttonsend.Enabled = False
            upgrade = False
            Exit Sub
        End If

        ' Timer1 stays stopped while the file is read and is restarted at 3500 ms, which then
        ' serves as the acknowledgement timeout.
        Timer1.Enabled = False

        ' The file is reopened for each packet and positioned at byteslen, so no stream is held
        ' open between ticks.
        fs = New System.IO.FileStream(TextBoxdir.Text, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)

        br = New BinaryReader(fs)
        br.BaseStream.Position = byteslen

        ReDim buf(1023)

        ' Take a 2500-byte file: the first two ticks send bytes 0 to 2047, then 2048+1024 >= 2500,
        ' so the last packet holds 452 bytes. A 2048-byte file ends with a full 1024-byte last
        ' packet because equality counts.
        If (byteslen + 1024) >= fs.Length Then
            length = fs.Length - byteslen
            buf = br.ReadBytes(length)
            ' updata_Send takes the last index of the packet, not its byte count.
            updata_Send(buf, length - 1)
            byteslen = 0
            sendState = 2
            Timer1.Enabled = True
            Timer1.Interval = 3500
            br.Close()
            fs.Close()
            Exit Sub
        End If

        buf = br.ReadBytes(1024)
        byteslen = byteslen + 1024
        updata_Send(buf, 1023)

        ' For example, 1024*100/2500 = 40.96, which CInt rounds to 41. The last packet does not
        ' update the bar.
        ProgressBarUpdata.Value = CInt((byteslen * 100) / fs.Length)

        br.Close()
        fs.Close()

        sendState = 1
        Timer1.Enabled = True
        Timer1.Interval = 3500
    End Sub

    Private Sub FrmUpdata_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed
        showflag = False
    End Sub

    Private Sub FrmUpdata_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' While an upload runs, the form returns without resetting its text, buttons or DeviceMac,
        ' and showflag is not set.
        If (upgrade = True) Then
            MsgBox("设备正在升级中，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        TextBoxrcv.Text = "请先打开.BIN文件点击进入bootloader！然后点击发送！！！" & vbCrLf
        Buttonbootloader.Enabled = True
        Buttonsend.Enabled = False
        Button1.Enabled = False

        '提取MAC号
        TextBoxrcv.Text = TextBoxrcv.Text + "当前升级的设备参数：" & vbCrLf
        ' Shows cells 1, 2, 4 and 5 of the device form's current row; cell 1 is also parsed into
        ' DeviceMac below.
        TextBoxrcv.Text = TextBoxrcv.Text + "唯一MAC： " & FrmDeviceMacTestSet.DataGridView1.CurrentRow.Cells(1).Value & vbCrLf
        TextBoxrcv.Text = TextBoxrcv.Text + "地址：    " & FrmDeviceMacTestSet.DataGridView1.CurrentRow.Cells(2).Value & vbCrLf
        TextBoxrcv.Text = TextBoxrcv.Text + "设备名称：" & FrmDeviceMacTestSet.DataGridView1.CurrentRow.Cells(4).Value & vbCrLf
        TextBoxrcv.Text = TextBoxrcv.Text + "版本日期：" & FrmDeviceMacTestSet.DataGridView1.CurrentRow.Cells(5).Value & vbCrLf
        TextBoxrcv.SelectionStart = Len(TextBoxrcv.Text)

        frmMain.StringToHexArray(FrmDeviceMacTestSet.DataGridView1.CurrentRow.Cells(1).Value, DeviceMac)

        showflag = True

    End Sub

    Private Sub updata_Send(ByVal buf As Byte(), ByVal len As Integer)
        Dim i As Integer
        Dim xorbyte As Byte

        If SocketConnectState Then
            Try
                Dim SendBuff(0 To 1027) As Byte

                SendBuff(0) = &H55
                ' Big-endian length field holding len+3. For a 1024-byte packet, len 1023 gives
                ' 1026, sent as 0x04 0x02.
                SendBuff(1) = (len + 3) \ &H100
                SendBuff(2) = (len + 3) Mod &H100

                For i = 0 To len
                    SendBuff(3 + i) = buf(i)
                Next

                ' XOR covers the start byte, both length bytes and the payload, starting from
                ' xorbyte's default of 0. The result goes at index len+4, so the frame is len+5
                ' bytes, at most 1028, which fits SendBuff.
                For i = 0 To len + 3
                    xorbyte = SendBuff(i) Xor xorbyte
                Next

                SendBuff(len + 4) = xorbyte

                Sockets.Send(SendBuff, len + 5, SocketFlags.None)

            Catch ex As Exception
                MessageBox.Show("数据发送错误！", "错误提示！")
                ' Clearing the shared flag makes later packet and button sends report the port as
                ' closed.
                SocketConnectState = False
            End Try
        Else
            MsgBox("网络端口断开", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Countdown counter that Timer2_Tick uses.
    ''' </summary>
    Dim timeStep As Short
    Private Sub Buttonbootloader_Click(sender As System.Object, e As System.EventArgs) Handles Buttonbootloader.Click
        '进入bootloader
        If (frmMain.ToolStripProgressBar1.Visible = True) Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If

        If (TextBoxdir.Text = "") Then
            MsgBox("请打开.bin文件", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If

        ' Command 0xEE 0x04 with the MAC; Timer2 first fires 3000 ms later.
        SerialPortSendBuffer(4) = &HEE
        SerialPortSendBuffer(5) = &H4
        For i = 0 To 11
            SerialPortSendBuffer(6 + i) = DeviceMac(i)
        Next

        frmMain.Data_Send(18)
        Buttonbootloader.Enabled = False
        Timer2.Enabled = True
        Timer2.Interval = 3000
        TextBoxrcv.Text = TextBoxrcv.Text + "系统重新启动请稍等3秒钟..." + vbCrLf
        timeStep = 3
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        ' The first tick sends 0xEE 0xFF and sets timeStep to 2. Ticks one second apart then count
        ' 2, 1, 0 with Send enabled and showing the count. The tick at 0 disables Send and
        ' re-enables the bootloader button, so the send window lasts about three seconds.
        If (timeStep = 3) Then
            Buttonsend.Text = "发送文件"
            Buttonsend.Enabled = False
            Timer2.Interval = 1000
            Timer2.Enabled = True
            SerialPortSendBuffer(4) = &HEE
            SerialPortSendBuffer(5) = &HFF

            For i = 0 To 11
                SerialPortSendBuffer(6 + i) = DeviceMac(i)
            Next

            frmMain.Data_Send(18)

            timeStep = timeStep - 1
        ElseIf (timeStep = 0) Then
            Buttonsend.Enabled = False
            Timer2.Interval = 1000
            Timer2.Enabled = False
            Buttonsend.Text = "发送文件"
            Buttonbootloader.Enabled = True
            Exit Sub
        Else
            timeStep = timeStep - 1
            Timer2.Interval = 1000
            Timer2.Enabled = True
        End If

        Buttonsend.Enabled = True
        Buttonsend.Text = "发送文件" + CStr(timeStep)
        TextBoxrcv.Text = TextBoxrcv.Text + "发送倒计时:" + CStr(timeStep) + vbCrLf

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        '启动bootload
        SerialPortSendBuffer(4) = &HEE
        ' Command 0xEE 0x02. Button1 is enabled only after a completed upload and is disabled
        ' again after one click.
        SerialPortSendBuffer(5) = &H2

        For i = 0 To 11
            SerialPortSendBuffer(6 + i) = DeviceMac(i)
        Next

        frmMain.Data_Send(18)
        Button1.Enabled = False
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Toggling TopMost brings the device form to the front and then releases it so the two
        ' forms can overlap normally.
        FrmDeviceMacTestSet.TopMost = True
        Me.TopMost = False
        FrmDeviceMacTestSet.Show()
        FrmDeviceMacTestSet.TopMost = False
    End Sub
End Class
