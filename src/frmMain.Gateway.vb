' Frames outgoing commands and sends them over the socket, and drains a queue of received frames
' on a timer. TimerNet runs only while the status label shows one of two texts; each tick it arms
' TimerRcvData when TcpRevGetDataFlg is set. TimerRcvData checks the XOR byte of one frame in row
' 0 of SerialPortBuffer, hands it to another form by command byte, then shifts the queue up and
' re-arms itself while frames remain. Helper routines turn hex text into bytes and pack or unpack
' device numbers.
Imports System.Runtime.InteropServices.Marshal
Imports System.Net.Sockets

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub Data_Send(ByVal len As Integer)
        Dim SendStatusCheck As Byte
        Dim i As Integer

        ' Bytes 0 and 1 are a fixed header. Byte 2 is len - 1, and the caller must already have
        ' filled bytes 4 through len - 1.
        SerialPortSendBuffer(0) = &HFE
        SerialPortSendBuffer(1) = &H55

        SerialPortSendBuffer(2) = len - 1
        SerialPortSendBuffer(3) = 0

        ' The XOR covers bytes 1 to len - 1 and skips the 0xFE header. For len = 6, bytes 1 to 5
        ' are folded and the result is stored at index 6.
        SendStatusCheck = 0
        For i = 1 To len - 1
            SendStatusCheck = SerialPortSendBuffer(i) Xor SendStatusCheck
        Next i
        SerialPortSendBuffer(len) = SendStatusCheck
        If SocketConnectState Then
            ' This passes len as the count given to SocketSend.
            SocketSend(SerialPortSendBuffer, len)
        Else
            ' With no connection, nothing is sent, and the progress bar is hidden so the operation
            ' does not look as if it is still running.
            MsgBox("请接连网络端口", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示！")
            Me.ToolStripProgressBar1.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Packs two hex characters per byte, with the first character in the high nibble. For example,
    ''' "1A2F" gives res(0) = &amp;H1A and res(1) = &amp;H2F. An odd-length string leaves the last
    ''' byte holding a single nibble. res must already hold at least (Length + 1) \ 2 bytes.
    ''' </summary>
    Public Sub StringToHexArray(ByRef str As String, ByRef res As Byte())
        Dim ressave(0 To str.Length - 1) As Byte
        Dim i As Integer
        Dim chars() As Char

        chars = str.ToCharArray
        ' Stores digit values in reverse, so ressave(Length - 1) holds the first character.
        ' Characters that are not A to F go through Val, which turns non-digits into 0.
        For i = str.Length - 1 To 0 Step -1
            If chars(str.Length - 1 - i) = "a" Or chars(str.Length - 1 - i) = "A" Then
                ressave(i) = &HA
            ElseIf chars(str.Length - 1 - i) = "b" Or chars(str.Length - 1 - i) = "B" Then
                ressave(i) = &HB
            ElseIf chars(str.Length - 1 - i) = "c" Or chars(str.Length - 1 - i) = "C" Then
                ressave(i) = &HC
            ElseIf chars(str.Length - 1 - i) = "d" Or chars(str.Length - 1 - i) = "D" Then
                ressave(i) = &HD
            ElseIf chars(str.Length - 1 - i) = "e" Or chars(str.Length - 1 - i) = "E" Then
                ressave(i) = &HE
            ElseIf chars(str.Length - 1 - i) = "f" Or chars(str.Length - 1 - i) = "F" Then
                ressave(i) = &HF
            Else
                ressave(i) = Val(chars(str.Length - 1 - i))
            End If
        Next
        ' Reading ressave(Length - 1 - i) restores the original order. Even i starts a new byte,
        ' and odd i shifts that byte left by one nibble before adding.
        For i = 0 To str.Length - 1 Step 1
            If (i Mod 2) = 0 Then
                res(i \ 2) = ressave(str.Length - 1 - i)
            Else
                res(i \ 2) = res(i \ 2) * 16 + ressave(str.Length - 1 - i)
            End If
        Next
    End Sub

    Private Sub ToolStripButtonNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonNet.Click
        FrmNet.ShowDialog()

    End Sub

    Private Sub ToolStripButtonUpdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonUpdata.Click
        FrmDeviceMacTestSet.Show()
    End Sub

    Private Sub TimerNet_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerNet.Tick
        If SocketConnectState Then
            If TcpRevGetDataFlg Then
                TimerRcvData.Enabled = True
                TimerRcvData.Interval = 1
            End If
        End If
    End Sub

    Private Sub TimerRcvData_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRcvData.Tick
        Dim CheckByte As Byte
        Dim i As Integer
        Dim j As Integer

        ' While connected, a tick does nothing unless the flag is set. Clearing the flag here
        ' makes each flag set handle one frame.
        If SocketConnectState Then
            If TcpRevGetDataFlg = False Then
                Exit Sub
            End If
            TcpRevGetDataFlg = False
        End If

        If SerialPortFrameBufCnt > 0 Then
            CheckByte = 0
            ' Byte 1 of the frame is the index of its check byte. The XOR runs over every byte
            ' before it, header included.
            For i = 0 To SerialPortBuffer(0, 1) - 1
                CheckByte = SerialPortBuffer(0, i) Xor CheckByte
            Next
            If SerialPortBuffer(0, SerialPortBuffer(0, 1)) = CheckByte Then
                Select Case SerialPortBuffer(0, 3)
                    Case &H81
                        ' A 0x81 frame reaches the search list only when byte 4 is 0.
                        If SerialPortBuffer(0, 4) = 0 Then
                            FrmSearch.DeviceListAdd(SerialPortBuffer)
                        End If
                    Case &HAE
                        FrmDeviceControl.RevCurcuitStatus(SerialPortBuffer)
                    Case &H85
                        FrmTimer.ReadWGTimer(SerialPortBuffer)
                    Case &HB2
                        FrmSetRcuID.GetRcuID(SerialPortBuffer)
                    Case &HEE
                        FrmUpdata.Rev_updata(SerialPortBuffer)
                    Case &HB3
                        FrmDeviceMacTestSet.RevDeviceMACInfo(SerialPortBuffer)
                End Select


            End If
            ' The frame is removed whether or not its check byte matched, so a corrupt frame is
            ' dropped rather than retried.
            SerialPortFrameBufCnt = SerialPortFrameBufCnt - 1
            If SerialPortFrameBufCnt > 0 Then
                ' Each row is copied from the row below it, moving the next frame into row 0.
                For i = 0 To SerialPortFrameBufCnt
                    For j = 0 To SerialPortDataSize
                        SerialPortBuffer(i, j) = SerialPortBuffer(i + 1, j)
                    Next
                Next
                ' Re-arming with a 1 ms interval handles the remaining frames one per tick without
                ' waiting for TimerNet.
                TcpRevGetDataFlg = True
                TimerRcvData.Enabled = True
                TimerRcvData.Interval = 1
            End If
        Else
            TimerRcvData.Enabled = False
        End If
    End Sub

    Private Sub ToolStripStatusLabel4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel4.TextChanged
        If (ToolStripStatusLabel4.Text) = "连接成功" Or (ToolStripStatusLabel4.Text = "监听") Then
            TimerNet.Enabled = True
        Else
            TimerNet.Enabled = False
        End If
    End Sub

    Private Sub ToolStripButtonSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSearch.Click
        FrmSearch.Show()
    End Sub

    Public Function DeviceTypeToDeviceNumber(ByVal DevName As String, ByVal Inputnumber As Integer, ByVal Outputnumber As Integer)
        Dim DeviceNumber As Integer

        Select Case DevName
            Case "主机设备"
                ' Bits 12 to 15 hold the type, bits 6 to 11 the input count and bits 0 to 5 the
                ' output count. For example, "模块设备" with 3 inputs and 4 outputs gives &H2000 +
                ' &HC0 + 4 = &H20C4. Counts above 63 spill into the neighbouring field, and an
                ' unmatched name gives 0.
                DeviceNumber = &H1000 + Inputnumber * &H40 + Outputnumber

            Case "模块设备"
                DeviceNumber = &H2000 + Inputnumber * &H40 + Outputnumber

            Case "智能面板"
                DeviceNumber = &H3000 + Inputnumber * &H40 + Outputnumber
        End Select
        DeviceTypeToDeviceNumber = DeviceNumber
    End Function

    Public Sub DeviceNumberToDeviceTypeName(ByVal TypeNumber As Integer, ByRef Devm As String, ByRef DevInputIo As Integer, ByRef DevOutIo As Integer)

        Dim DeviceTypeValue As Integer

        ' Reverses DeviceTypeToDeviceNumber, so &H20C4 yields 3 inputs and 4 outputs. Devm stays a
        ' single space when the type bits match no case.
        Devm = " "
        DeviceTypeValue = TypeNumber And &HF000
        DevInputIo = (TypeNumber And &HFC0) / &H40
        DevOutIo = TypeNumber And &H3F


        Select Case DeviceTypeValue
            Case &H1000
                Devm = "主机设备"
            Case &H2000
                Devm = "模块设备"
            Case &H3000
                Devm = "智能面板"
        End Select

    End Sub

End Class
