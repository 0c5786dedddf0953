' SBusGateway: a stand-in for the S-BUS TCP gateway device, so that the S-BUS配置系统 program can be
' run and tested without the hardware. It reads the frames the program sends (the layout of
' frmMain.Data_Send and the receive parser), prints each one decoded on one line ("<<"), and answers the ones the
' program waits for (">>") from the few made-up devices listed in devices.txt.
'
'   SBusGateway.exe listen PORT [devices-file]        listen on 127.0.0.1:PORT (program in client mode)
'   SBusGateway.exe connect HOST PORT [devices-file]  connect to HOST:PORT (program in server mode)

Module Program

    Class Device
        Public Addr As Integer
        Public DevNum As Integer
        Public Mac() As Byte      ' 12 bytes
        Public Ver() As Byte      ' 4 bytes
        Public States() As Byte   ' one per circuit: 00 off, FA on
    End Class

    Dim Devices As New List(Of Device)
    Dim MainAddr As Integer = 1
    Dim WorkDays As New List(Of Byte())   ' each: yy mm dd (BCD), event number, timetable-1
    Dim FirmwareCount As Integer = 0
    Dim Stream As NetworkStream

    Sub Main(ByVal args() As String)
        Dim o As New StreamWriter(Console.OpenStandardOutput(), New UTF8Encoding(False))
        o.AutoFlush = True
        Console.SetOut(o)

        Dim devFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "devices.txt")
        If args.Length >= 2 AndAlso args(0) = "listen" Then
            If args.Length >= 3 Then devFile = args(2)
            LoadDevices(devFile)
            Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
            listener.Start()
            Console.WriteLine("listening on 127.0.0.1:" & args(1))
            Do
                Serve(listener.AcceptTcpClient())
            Loop
        ElseIf args.Length >= 3 AndAlso args(0) = "connect" Then
            If args.Length >= 4 Then devFile = args(3)
            LoadDevices(devFile)
            Serve(New TcpClient(args(1), CInt(args(2))))
        Else
            Console.WriteLine("usage: SBusGateway.exe listen PORT [devices-file]")
            Console.WriteLine("       SBusGateway.exe connect HOST PORT [devices-file]")
            Environment.ExitCode = 1
        End If
    End Sub

    Sub LoadDevices(ByVal fileName As String)
        For Each line As String In File.ReadAllLines(fileName)
            Dim s As String = line
            If s.Contains("#") Then s = s.Substring(0, s.IndexOf("#"))
            Dim w() As String = s.Split(New Char() {" "c, Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
            If w.Length = 0 Then Continue For
            Try
                Dim d As New Device
                d.Addr = CInt(w(0))
                d.DevNum = Convert.ToInt32(w(1), 16)
                d.Mac = HexBytes(w(2), 12)
                d.Ver = HexBytes(w(3), 4)
                ReDim d.States((d.DevNum And &H3F) - 1)
                Devices.Add(d)
                Console.WriteLine("device " & Describe(d))
            Catch ex As Exception
                Console.WriteLine("devices file: bad line skipped: " & line)
            End Try
        Next
    End Sub

    Function HexBytes(ByVal s As String, ByVal count As Integer) As Byte()
        If s.Length <> count * 2 Then Throw New FormatException()
        Dim b(count - 1) As Byte
        For i As Integer = 0 To count - 1
            b(i) = Convert.ToByte(s.Substring(i * 2, 2), 16)
        Next
        Return b
    End Function

    Function Describe(ByVal d As Device) As String
        Dim typeName As String = "?"
        Select Case d.DevNum >> 12
            Case 1 : typeName = "主机设备"
            Case 2 : typeName = "模块设备"
            Case 3 : typeName = "智能面板"
        End Select
        Return "addr=" & d.Addr & " devnum=" & d.DevNum.ToString("X4") & " " & typeName & _
               " keys=" & ((d.DevNum >> 6) And &H3F) & " circuits=" & (d.DevNum And &H3F) & _
               " mac=" & HexText(d.Mac) & " ver=" & VerText(d.Ver)
    End Function

    ' ---- connection and byte stream ----

    Sub Serve(ByVal client As TcpClient)
        Dim buf(4095) As Byte
        Dim pending As New List(Of Byte)
        Dim n As Integer
        Console.WriteLine("connected: " & client.Client.RemoteEndPoint.ToString())
        Try
            Stream = client.GetStream()
            Do
                n = Stream.Read(buf, 0, buf.Length)
                If n = 0 Then Exit Do
                For i As Integer = 0 To n - 1
                    pending.Add(buf(i))
                Next
                ParseStream(pending)
            Loop
        Catch ex As Exception
            Console.WriteLine("connection error: " & ex.Message)
        End Try
        client.Close()
        Console.WriteLine("connection closed")
    End Sub

    ' Takes every complete frame or firmware packet off the front of pending; a partial one stays
    ' there until more bytes arrive.
    Sub ParseStream(ByVal pending As List(Of Byte))
        Dim total As Integer
        Do While pending.Count >= 3
            If pending(0) = &HFE AndAlso pending(1) = &H55 Then
                total = pending(2) + 2                        ' FE 55 LEN ... CS
            ElseIf pending(0) = &H55 AndAlso pending(1) * 256 + pending(2) >= 2 Then
                total = pending(1) * 256 + pending(2) + 2     ' 55 LENH LENL payload CS
            Else
                Console.WriteLine("<< stray byte " & pending(0).ToString("X2") & " dropped")
                pending.RemoveAt(0)
                Continue Do
            End If
            If pending.Count < total Then Exit Do
            Dim f() As Byte = pending.GetRange(0, total).ToArray()
            pending.RemoveRange(0, total)
            If f(0) = &HFE Then
                HandleFrame(f)
            Else
                HandleFirmware(f)
            End If
        Loop
    End Sub

    ' ---- frames from the program ----

    Sub HandleFrame(ByVal f() As Byte)
        Dim n As Integer = f.Length - 1
        If n < 5 OrElse XorOf(f, 1, n - 1) <> f(n) Then
            Console.WriteLine("<< bad frame (checksum or length), dropped: " & Dump(f))
            Exit Sub
        End If
        Dim d As Device
        Dim cmd As String = f(4).ToString("X2")
        Select Case f(4)
            Case &H1
                If B(f, 5) = 0 Then
                    Say("01 search start")
                    For Each d In Devices
                        Send(SearchReply(d.Addr And &HFF, d.DevNum, d.Ver), "81 addr=" & d.Addr & " devnum=" & d.DevNum.ToString("X4") & " ver=" & VerText(d.Ver))
                    Next
                    Send(SearchReply(&H80, 0, New Byte(3) {}), "81 addr=80 end of search")
                ElseIf B(f, 5) = 2 Then
                    Say("01 search end")
                Else
                    Say("01 search ?" & B(f, 5).ToString("X2"))
                End If

            Case &HAD
                Say("AD read circuit states")
                For Each d In Devices
                    If d.States.Length > 0 Then SendStates(d)
                Next

            Case &HAF
                Say("AF addr=" & B(f, 5) & " circuits=" & Hx(f, 6, n))
                d = FindByAddr(B(f, 5))
                If d Is Nothing Then
                    Say("   (no device with that address)")
                Else
                    For i As Integer = 0 To Math.Min(d.States.Length, n - 6) - 1
                        If f(6 + i) <> &HFF Then d.States(i) = f(6 + i)
                    Next
                    SendStates(d)
                End If

            Case &HB3
                Select Case B(f, 5)
                    Case &HFF
                        Say("B3 FF start MAC query")
                        For Each d In Devices
                            SendMacInfo(d)
                        Next
                    Case &H1
                        Dim newAddr As Integer = B(f, 19) * 256 + B(f, 18)
                        Say("B3 01 set address mac=" & HexText(Bytes(f, 6, 12)) & " addr=" & newAddr)
                        d = FindByMac(Bytes(f, 6, 12))
                        If d Is Nothing Then
                            Say("   (no device with that MAC)")
                        Else
                            d.Addr = newAddr
                            SendMacInfo(d)
                        End If
                    Case &H5
                        Say("B3 05 stop MAC query")
                    Case &H6
                        Say("B3 06 blink mac=" & HexText(Bytes(f, 6, 12)) & " flag=" & B(f, 18))
                    Case Else
                        Say("B3 " & B(f, 5).ToString("X2") & " ? " & Hx(f, 6, n))
                End Select

            Case &HEE
                Dim what As String = "?"
                Select Case B(f, 5)
                    Case &H4 : what = "enter bootloader" : FirmwareCount = 0
                    Case &HFF : what = "start of upload" : FirmwareCount = 0
                    Case &H2 : what = "start"
                    Case &H3 : what = "restart"
                End Select
                Say("EE " & B(f, 5).ToString("X2") & " " & what & " mac=" & HexText(Bytes(f, 6, 12)))

            Case &HB2
                If B(f, 5) = 0 Then
                    Say("B2 00 read main address")
                    Send(MakeFrame(0, &HB2, New Byte() {CByte(MainAddr)}), "B2 main=" & MainAddr)
                ElseIf B(f, 5) = 1 Then
                    MainAddr = B(f, 6)
                    Say("B2 01 set main address=" & MainAddr)
                Else
                    Say("B2 " & B(f, 5).ToString("X2") & " ? " & Hx(f, 6, n))
                End If

            Case &H8
                Dim wd() As Byte = Bytes(f, 5, 5)
                For i As Integer = WorkDays.Count - 1 To 0 Step -1
                    If WorkDays(i)(3) = wd(3) Then WorkDays.RemoveAt(i)
                Next
                WorkDays.Add(wd)
                Say("08 work day " & WorkDayText(wd))

            Case &H5
                Say("05 read work days (" & WorkDays.Count & " kept)")
                For Each wd As Byte() In WorkDays
                    Send(MakeFrame(0, &H85, wd), "85 " & WorkDayText(wd))
                Next

            Case &H2
                Say("02 area=" & B(f, 5) & " index=" & B(f, 6) & " addr=" & B(f, 7) & " circuit=" & B(f, 8))
            Case &H3
                Say("03 area=" & B(f, 5) & " scene=" & B(f, 6) & " block=" & B(f, 8) & " levels=" & Hx(f, 9, n))
            Case &H4
                Say("04 addr=" & B(f, 5) & " block=" & B(f, 6) & " attrs=" & Hx(f, 7, n))
            Case &HB
                Say("0B addr=" & B(f, 5) & " key=" & B(f, 6) & " code=" & B(f, 7).ToString("X2") & " slots=" & Hx(f, 8, n))
            Case &HA
                Say("0A timetable=" & B(f, 5) & " row=" & B(f, 6) & " code=" & B(f, 7).ToString("X2") & " slots=" & Hx(f, 8, n))
            Case &H12
                Say("12 trigger " & Hx(f, 5, 6) & " column=" & B(f, 7) & " area=" & B(f, 8) & " scene=" & B(f, 9))
            Case &H65
                Dim s As String = ""
                For k As Integer = 0 To 5
                    If B(f, 6 + 2 * k) = &HFD Then
                        s &= " none"
                    Else
                        s &= " " & B(f, 6 + 2 * k) & IIf(B(f, 7 + 2 * k) = 1, "min", "s")
                    End If
                Next
                Say("65 addr=" & B(f, 5) & " delays=" & s.Trim().Replace(" ", ","))
            Case &H67
                Say("67 addr=" & B(f, 5) & " nightlight=" & B(f, 6))
            Case &H69
                Say("69 addr=" & B(f, 5) & " anykey=" & B(f, 6))
            Case &H63
                Say("63 addr=" & B(f, 5) & " attrs=" & Hx(f, 6, n))
            Case &H7A
                Dim param As String = "?"
                If B(f, 6) = 1 Then param = "backlight"
                If B(f, 6) = 2 Then param = "curtain time"
                Say("7A addr=" & B(f, 5) & " param=" & B(f, 6) & " (" & param & ") value=" & B(f, 7))
            Case Else
                Say(cmd & " unknown command, payload=" & Hx(f, 5, n))
        End Select
    End Sub

    ' Firmware packet: 55, length high, length low, payload, XOR of all earlier bytes. As
    ' FrmUpdata.updata_Send builds it the length field is payload + 2 (1024 bytes give 1026).
    Sub HandleFirmware(ByVal p() As Byte)
        Dim n As Integer = p.Length - 1
        If XorOf(p, 0, n - 1) <> p(n) Then
            Console.WriteLine("<< bad firmware packet (checksum), " & p.Length & " bytes dropped")
            Exit Sub
        End If
        FirmwareCount += n - 3
        Say("firmware packet " & (n - 3) & " bytes, total " & FirmwareCount)
        Dim data() As Byte = {1, CByte((FirmwareCount >> 24) And &HFF), CByte((FirmwareCount >> 16) And &HFF), _
                              CByte((FirmwareCount >> 8) And &HFF), CByte(FirmwareCount And &HFF)}
        Send(MakeFrame(0, &HEE, data), "EE 01 received=" & FirmwareCount)
    End Sub

    ' ---- replies ----

    ' A reply on the wire: FE 55 L addr code data... CS, with L = 4 + data length and
    ' CS = XOR of 55, L, addr, code and the data.
    Function MakeFrame(ByVal addr As Integer, ByVal code As Integer, ByVal data() As Byte) As Byte()
        Dim f(data.Length + 5) As Byte
        f(0) = &HFE
        f(1) = &H55
        f(2) = data.Length + 4
        f(3) = addr And &HFF
        f(4) = code
        Array.Copy(data, 0, f, 5, data.Length)
        f(f.Length - 1) = XorOf(f, 1, f.Length - 2)
        Return f
    End Function

    ' 81: byte 4 = 0, 5 address (80: end of search), 6..7 device number, 8..11 version.
    Function SearchReply(ByVal addr As Integer, ByVal devNum As Integer, ByVal ver() As Byte) As Byte()
        Dim data() As Byte = {0, CByte(addr), CByte(devNum >> 8), CByte(devNum And &HFF), ver(0), ver(1), ver(2), ver(3)}
        Return MakeFrame(0, &H81, data)
    End Function

    ' AE: one (mode 0, value) pair per circuit; capped at 60 pairs so L stays under the receiver's 128.
    Sub SendStates(ByVal d As Device)
        Dim count As Integer = Math.Min(d.States.Length, 60)
        Dim data(2 * count - 1) As Byte
        For i As Integer = 0 To count - 1
            data(2 * i) = 0
            data(2 * i + 1) = d.States(i)
        Next
        Send(MakeFrame(d.Addr, &HAE, data), "AE addr=" & d.Addr & " states=" & HexText(d.States, ","))
    End Sub

    ' B3: byte 4 = 3, 5..16 MAC, 17 address low, 18 high, 19..20 device number, 21..24 version.
    Sub SendMacInfo(ByVal d As Device)
        Dim data(20) As Byte
        data(0) = 3
        Array.Copy(d.Mac, 0, data, 1, 12)
        data(13) = d.Addr And &HFF
        data(14) = (d.Addr >> 8) And &HFF
        data(15) = d.DevNum >> 8
        data(16) = d.DevNum And &HFF
        Array.Copy(d.Ver, 0, data, 17, 4)
        Send(MakeFrame(0, &HB3, data), "B3 mac=" & HexText(d.Mac) & " addr=" & d.Addr & " devnum=" & d.DevNum.ToString("X4") & " ver=" & VerText(d.Ver))
    End Sub

    Sub Send(ByVal f() As Byte, ByVal text As String)
        Console.WriteLine(">> " & text)
        Stream.Write(f, 0, f.Length)
        Thread.Sleep(20)   ' the program handles one TCP read at a time
    End Sub

    ' ---- small helpers ----

    Sub Say(ByVal text As String)
        Console.WriteLine("<< " & text)
    End Sub

    Function FindByAddr(ByVal addr As Integer) As Device
        For Each d As Device In Devices
            If d.Addr = addr Then Return d
        Next
        Return Nothing
    End Function

    Function FindByMac(ByVal mac() As Byte) As Device
        For Each d As Device In Devices
            If HexText(d.Mac) = HexText(mac) Then Return d
        Next
        Return Nothing
    End Function

    Function XorOf(ByVal f() As Byte, ByVal first As Integer, ByVal last As Integer) As Byte
        Dim x As Byte = 0
        For i As Integer = first To last
            x = x Xor f(i)
        Next
        Return x
    End Function

    ' Payload byte i of frame f (the last byte is the checksum); 0 when the frame is shorter.
    Function B(ByVal f() As Byte, ByVal i As Integer) As Byte
        If i <= f.Length - 2 Then Return f(i)
        Return 0
    End Function

    Function Bytes(ByVal f() As Byte, ByVal first As Integer, ByVal count As Integer) As Byte()
        Dim r(count - 1) As Byte
        For i As Integer = 0 To count - 1
            r(i) = B(f, first + i)
        Next
        Return r
    End Function

    ' Payload bytes first..last as "FA,00,FD" (stops before the checksum).
    Function Hx(ByVal f() As Byte, ByVal first As Integer, ByVal last As Integer) As String
        last = Math.Min(last, f.Length - 2)
        If last < first Then Return ""
        Return BitConverter.ToString(f, first, last - first + 1).Replace("-", ",")
    End Function

    Function HexText(ByVal b() As Byte, Optional ByVal sep As String = "") As String
        Return BitConverter.ToString(b).Replace("-", sep)
    End Function

    Function Dump(ByVal f() As Byte) As String
        Return BitConverter.ToString(f).Replace("-", " ")
    End Function

    Function VerText(ByVal v() As Byte) As String
        Return v(0).ToString("X2") & v(1).ToString("X2") & "-" & v(2).ToString("X2") & "-" & v(3).ToString("X2")
    End Function

    Function WorkDayText(ByVal wd() As Byte) As String
        Return "date=" & wd(0).ToString("X2") & "-" & wd(1).ToString("X2") & "-" & wd(2).ToString("X2") & _
               " event=" & wd(3) & " timetable=" & wd(4)
    End Function

End Module
