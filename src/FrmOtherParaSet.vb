''' <summary>
''' Edits extra settings for one device chosen from the main form's grid: six delay choices, a
''' night-light option, an any-key switch with 16 key attributes, and a curtain run time. Choosing a
''' device loads its stored values from the DeviceList, OtherParaTab and AnyKeyAttr tables into the
''' controls and keeps its database ID and address in the two fields. Each save button refuses to
''' run while the main form's progress bar is visible. Otherwise it writes its part to OtherParaTab,
''' updating the row or inserting one with defaults, and fills SerialPortSendBuffer from index 4 on
''' before calling frmMain.Data_Send. All database work shares frmMain's connection, command and
''' reader, which each handler opens and closes itself.
''' </summary>
Public Class FrmOtherParaSet
    ''' <summary>
    ''' Column 0 of the DeviceList row matched by the chosen address; every OtherParaTab and
    ''' AnyKeyAttr query and write is keyed on it. It is only assigned when that row is found, so
    ''' otherwise it keeps the value from the previous selection.
    ''' </summary>
    Dim DeviceID&
    ''' <summary>
    ''' Number parsed from the front of ComboBox1's text; it is written to byte 5 of every frame
    ''' this form sends.
    ''' </summary>
    Dim DeviceAddr As Short
    Private Sub FrmOtherParaSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One item per main-grid row, built as column 1, a space, then column 3; the selection
        ' handler depends on that leading number and the space.
        For i As Short = 0 To frmMain.DataGridView1.Rows.Count - 1
            ComboBox1.Items.Add(frmMain.DataGridView1.Rows(i).Cells(1).Value & " " & frmMain.DataGridView1.Rows(i).Cells(3).Value.ToString)
            ' The first pass changes the index from -1 to 0 and fires SelectedIndexChanged, which
            ' loads the first device. Later passes leave the index at 0, so nothing fires again.
            ' With an empty main grid no item exists and nothing is loaded.
            ComboBox1.SelectedIndex = 0
        Next
    End Sub

    ''' <summary>
    ''' OleDb binds "?" placeholders by position, so these six must stay in the same order as the
    ''' delay columns in the UPDATE and INSERT texts: ComboBox2 through ComboBox7 map to 拔卡延时,
    ''' 门磁1延时, 红外1延时, 门磁2延时, 红外2延时 and 红外3延时. In the INSERT texts, DeviceID is a literal, so these
    ''' six fill the first six placeholders.
    ''' </summary>
    Private Sub AddDelayParameters(ByVal cmd As System.Data.OleDb.OleDbCommand)
        cmd.Parameters.AddWithValue("?", ComboBox2.Text)
        cmd.Parameters.AddWithValue("?", ComboBox3.Text)
        cmd.Parameters.AddWithValue("?", ComboBox4.Text)
        cmd.Parameters.AddWithValue("?", ComboBox5.Text)
        cmd.Parameters.AddWithValue("?", ComboBox6.Text)
        cmd.Parameters.AddWithValue("?", ComboBox7.Text)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        
        ' Defaults are set first so a device with no OtherParaTab row shows "无", the first radio
        ' button, an unchecked box and 60.
        ComboBox2.Text = "无"
        ComboBox3.Text = "无"
        ComboBox4.Text = "无"
        ComboBox5.Text = "无"
        ComboBox6.Text = "无"
        ComboBox7.Text = "无"
        RadioButton1.Checked = True
        CheckBox1.Checked = False
        DataGridView1.Rows.Clear()
        TextBox1.Text = 60
        Dim DevAddr As Short
        Dim sStr As String = Trim(ComboBox1.Text)
        Dim II As Short = InStr(Trim(ComboBox1.Text), " ")
        ' For example, with the text "12 Lobby", InStr returns 3, Mid gives "12 ", and the
        ' conversion to Short yields 12.
        DevAddr = Mid(sStr, 1, II)
        DeviceAddr = DevAddr
        DataGridView1.Rows.Clear()
        ' Always 16 rows, numbered 1 to 16 in column 0, each marked "空" until a stored attribute
        ' replaces it.
        For I As Short = 0 To 15
            DataGridView1.Rows.Add()
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = "空"
        Next
        '开始读这个设备所有参数
        Dim sqlStr As String
        frmMain.sqlConnection.Open()
        sqlStr = "select * from DeviceList where 设备地址 = " & CInt(DevAddr) & ""
        frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        If frmMain.DataReader.Read() Then
            ' Columns 1 to 6 of OtherParaTab feed the six delay boxes. Column 7 picks the radio
            ' button (0 picks the first one). Column 8 sets the check box (0 clears it). Column 9
            ' is the curtain time.
            DeviceID = frmMain.DataReader(0)
            sqlStr = "select * from OtherParaTab where DeviceID = " & DeviceID
            frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
            frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
            If frmMain.DataReader.Read Then
                ComboBox2.Text = frmMain.DataReader(1)
                ComboBox3.Text = frmMain.DataReader(2)
                ComboBox4.Text = frmMain.DataReader(3)
                ComboBox5.Text = frmMain.DataReader(4)
                ComboBox6.Text = frmMain.DataReader(5)
                ComboBox7.Text = frmMain.DataReader(6)
                If frmMain.DataReader(7) = 0 Then
                    RadioButton1.Checked = True
                    RadioButton2.Checked = False
                Else
                    RadioButton1.Checked = False
                    RadioButton2.Checked = True
                End If
                If frmMain.DataReader(8) = 0 Then
                    CheckBox1.Checked = False
                Else
                    CheckBox1.Checked = True
                End If
                TextBox1.Text = Val(frmMain.DataReader(9))
            End If
            For I As Short = 0 To 15
                sqlStr = "select * from AnyKeyAttr where DeviceID = " & DeviceID & " And 序号=" & CInt(I)
                frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
                frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
                If frmMain.DataReader.Read Then
                    DataGridView1.Rows(I).Cells(1).Value = frmMain.DataReader(2)
                End If
            Next
        End If
        frmMain.sqlConnection.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A visible progress bar on the main form is taken as a save in progress, and every button
        ' here stops on it.
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        frmMain.sqlConnection.Open()
        Dim sqlStr As String
        sqlStr = "select * from OtherParaTab where DeviceID = " & DeviceID
        frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        ' Update if the device already has a row. Otherwise insert one with the three non-delay
        ' columns set to 0, 0 and 60, the same defaults the selection handler shows.
        If frmMain.DataReader.Read() Then
            sqlStr = "Update OtherParaTab Set 拔卡延时=?,门磁1延时=?,红外1延时=?,门磁2延时=?,红外2延时=?,红外3延时=? where DeviceID = " & DeviceID & ""
            frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
            AddDelayParameters(frmMain.SqlCommand)
            frmMain.SqlCommand.ExecuteNonQuery()
        Else
            sqlStr = "INSERT INTO OtherParaTab (DeviceID,拔卡延时,门磁1延时,红外1延时,门磁2延时,红外2延时,红外3延时,总关开夜灯,允许任意键,窗帘工作时间) values (" & DeviceID & ",?,?,?,?,?,?," & CInt(0) & "," & CInt(0) & "," & CInt(60) & ")"
            frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
            AddDelayParameters(frmMain.SqlCommand)
            frmMain.SqlCommand.ExecuteNonQuery()
        End If
        frmMain.sqlConnection.Close()

        ' The frame holds bytes 4 to 17, which is why Data_Send receives 18. Each delay box fills
        ' a pair of bytes: the number, then a unit flag.
        SerialPortSendBuffer(4) = 101
        SerialPortSendBuffer(5) = DeviceAddr
        ' For "无", both bytes of the pair are set to 253. Any other text must be a number, a space
        ' and a unit word. For example, "5 秒" splits at position 2 into "5 " (becoming 5) and "秒"
        ' (unit flag 0). Any other unit word gives flag 1.
        If ComboBox2.Text.ToString = "无" Then
            SerialPortSendBuffer(6) = 253
            SerialPortSendBuffer(7) = 253
        Else
            Dim sStr As String = Trim(ComboBox2.Text)
            Dim II As Short = InStr(Trim(ComboBox2.Text), " ")
            Dim DevAddr As Short = Mid(sStr, 1, II)
            Dim sTime As String = Mid(sStr, II + 1, sStr.Length - II)
            If sTime = "秒" Then
                SerialPortSendBuffer(7) = 0
            Else
                SerialPortSendBuffer(7) = 1
            End If
            SerialPortSendBuffer(6) = DevAddr
        End If
        If ComboBox3.Text.ToString = "无" Then
            SerialPortSendBuffer(8) = 253
            SerialPortSendBuffer(9) = 253
        Else
            Dim sStr As String = Trim(ComboBox3.Text)
            Dim II As Short = InStr(Trim(ComboBox3.Text), " ")
            Dim DevAddr As Short = Mid(sStr, 1, II)
            Dim sTime As String = Mid(sStr, II + 1, sStr.Length - II)
            If sTime = "秒" Then
                SerialPortSendBuffer(9) = 0
            Else
                SerialPortSendBuffer(9) = 1
            End If
            SerialPortSendBuffer(8) = DevAddr
        End If
        If ComboBox4.Text.ToString = "无" Then
            SerialPortSendBuffer(10) = 253
            SerialPortSendBuffer(11) = 253
        Else
            Dim sStr As String = Trim(ComboBox4.Text)
            Dim II As Short = InStr(Trim(ComboBox4.Text), " ")
            Dim DevAddr As Short = Mid(sStr, 1, II)
            Dim sTime As String = Mid(sStr, II + 1, sStr.Length - II)
            If sTime = "秒" Then
                SerialPortSendBuffer(11) = 0
            Else
                SerialPortSendBuffer(11) = 1
            End If
            SerialPortSendBuffer(10) = DevAddr
        End If
        If ComboBox5.Text.ToString = "无" Then
            SerialPortSendBuffer(12) = 253
            SerialPortSendBuffer(13) = 253
        Else
            Dim sStr As String = Trim(ComboBox5.Text)
            Dim II As Short = InStr(Trim(ComboBox5.Text), " ")
            Dim DevAddr As Short = Mid(sStr, 1, II)
            Dim sTime As String = Mid(sStr, II + 1, sStr.Length - II)
            If sTime = "秒" Then
                SerialPortSendBuffer(13) = 0
            Else
                SerialPortSendBuffer(13) = 1
            End If
            SerialPortSendBuffer(12) = DevAddr
        End If
        If ComboBox6.Text.ToString = "无" Then
            SerialPortSendBuffer(14) = 253
            SerialPortSendBuffer(15) = 253
        Else
            Dim sStr As String = Trim(ComboBox6.Text)
            Dim II As Short = InStr(Trim(ComboBox6.Text), " ")
            Dim DevAddr As Short = Mid(sStr, 1, II)
            Dim sTime As String = Mid(sStr, II + 1, sStr.Length - II)
            If sTime = "秒" Then
                SerialPortSendBuffer(15) = 0
            Else
                SerialPortSendBuffer(15) = 1
            End If
            SerialPortSendBuffer(14) = DevAddr
        End If
        If ComboBox7.Text.ToString = "无" Then
            SerialPortSendBuffer(16) = 253
            SerialPortSendBuffer(17) = 253
        Else
            Dim sStr As String = Trim(ComboBox7.Text)
            Dim II As Short = InStr(Trim(ComboBox7.Text), " ")
            Dim DevAddr As Short = Mid(sStr, 1, II)
            Dim sTime As String = Mid(sStr, II + 1, sStr.Length - II)
            If sTime = "秒" Then
                SerialPortSendBuffer(17) = 0
            Else
                SerialPortSendBuffer(17) = 1
            End If
            SerialPortSendBuffer(16) = DevAddr
        End If
        frmMain.Data_Send(18)
        MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        ' This frame holds bytes 4 to 6, so Data_Send receives 7. Byte 6 is 0 for the first radio
        ' button and 1 for the second.
        SerialPortSendBuffer(4) = 103
        SerialPortSendBuffer(5) = DeviceAddr
        If RadioButton1.Checked = True Then
            SerialPortSendBuffer(6) = 0
        Else
            SerialPortSendBuffer(6) = 1
        End If
        frmMain.Data_Send(7)
        frmMain.sqlConnection.Open()
        Dim sqlStr As String
        sqlStr = "select * from OtherParaTab where DeviceID = " & DeviceID
        frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        If frmMain.DataReader.Read() Then
            ' The byte just sent is also the value stored, so the database matches what went to
            ' the device.
            sqlStr = "Update OtherParaTab Set 总关开夜灯=" & SerialPortSendBuffer(6) & " where DeviceID = " & DeviceID & ""
            frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
            frmMain.SqlCommand.ExecuteNonQuery()
        Else
            ' A new row also takes the current delay boxes through AddDelayParameters, with 0 and
            ' 60 for the other two columns.
            sqlStr = "INSERT INTO OtherParaTab (DeviceID,拔卡延时,门磁1延时,红外1延时,门磁2延时,红外2延时,红外3延时,总关开夜灯,允许任意键,窗帘工作时间) values (" & DeviceID & ",?,?,?,?,?,?," & CInt(SerialPortSendBuffer(6)) & "," & CInt(0) & "," & CInt(60) & ")"
            frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
            AddDelayParameters(frmMain.SqlCommand)
            frmMain.SqlCommand.ExecuteNonQuery()
        End If
        frmMain.sqlConnection.Close()
        MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        ' Byte 6 is 1 when the box is checked. This frame is sent before anything is saved and
        ' before the attribute check further down.
        SerialPortSendBuffer(4) = 105
        SerialPortSendBuffer(5) = DeviceAddr
        If CheckBox1.Checked = True Then
            SerialPortSendBuffer(6) = 1
        Else
            SerialPortSendBuffer(6) = 0
        End If
        frmMain.Data_Send(7)

        frmMain.sqlConnection.Open()
        Dim sqlStr As String
        sqlStr = "select * from OtherParaTab where DeviceID = " & DeviceID
        frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        If frmMain.DataReader.Read() Then
            sqlStr = "Update OtherParaTab Set 允许任意键=" & SerialPortSendBuffer(6) & " where DeviceID = " & DeviceID & ""
            frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
            frmMain.SqlCommand.ExecuteNonQuery()
        Else
            sqlStr = "INSERT INTO OtherParaTab (DeviceID,拔卡延时,门磁1延时,红外1延时,门磁2延时,红外2延时,红外3延时,总关开夜灯,允许任意键,窗帘工作时间) values (" & DeviceID & ",?,?,?,?,?,?," & CInt(0) & "," & SerialPortSendBuffer(6) & "," & CInt(60) & ")"
            frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
            AddDelayParameters(frmMain.SqlCommand)
            frmMain.SqlCommand.ExecuteNonQuery()
        End If
        sqlStr = "select * from AnyKeyAttr where DeviceID = " & DeviceID
        frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        ' If any AnyKeyAttr row exists for the device, all grid rows are updated by 序号. Otherwise
        ' every row is inserted. Updates therefore assume all rows from 0 to 15 were created
        ' together earlier.
        If frmMain.DataReader.Read() Then
            For i As Short = 0 To DataGridView1.Rows.Count - 1
                sqlStr = "Update AnyKeyAttr Set 回路属性=? where DeviceID = " & DeviceID & " And 序号=" & CInt(i) & ""
                frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
                frmMain.SqlCommand.Parameters.AddWithValue("?", DataGridView1.Rows(i).Cells(1).Value.ToString)
                frmMain.SqlCommand.ExecuteNonQuery()
            Next
        Else
            For i As Short = 0 To DataGridView1.Rows.Count - 1
                sqlStr = "INSERT INTO AnyKeyAttr (DeviceID,序号,回路属性) values (" & DeviceID & "," & CInt(i) & ",?)"
                frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
                frmMain.SqlCommand.Parameters.AddWithValue("?", DataGridView1.Rows(i).Cells(1).Value.ToString)
                frmMain.SqlCommand.ExecuteNonQuery()
            Next
        End If
        frmMain.sqlConnection.Close()
        '保存任意按键属性
        SerialPortSendBuffer(4) = 99
        SerialPortSendBuffer(5) = DeviceAddr
        For I As Short = 0 To 15
            ' A row whose name SearchFun maps to an empty string stops the handler here. By this
            ' point the check box frame has been sent and both tables written, but this frame is
            ' not sent.
            If frmEditFunTab.SearchFun(DataGridView1.Rows(I).Cells(1).Value.ToString) = "" Then
                MsgBox("第" & I + 1 & "行属性名称已被更改请重新选择属性！", MsgBoxStyle.Information, "提示！")
                Exit Sub
            End If
            SerialPortSendBuffer(6 + I) = FrmDeviceSet.GetAttrVal(frmEditFunTab.SearchFun(DataGridView1.Rows(I).Cells(1).Value.ToString))
        Next
        frmMain.Data_Send(22)
        MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        ' Byte 6 is fixed at 2, and byte 7 is the numeric value of TextBox1. Val gives 0 for
        ' non-numeric text.
        SerialPortSendBuffer(4) = 122
        SerialPortSendBuffer(5) = DeviceAddr
        SerialPortSendBuffer(6) = 2
        SerialPortSendBuffer(7) = Val(TextBox1.Text)
        frmMain.Data_Send(8)

        frmMain.sqlConnection.Open()
        Dim sqlStr As String
        sqlStr = "select * from OtherParaTab where DeviceID = " & DeviceID
        frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()
        If frmMain.DataReader.Read() Then
            ' Byte 7 is stored, not the raw text, so the database matches what went to the device.
            sqlStr = "Update OtherParaTab Set 窗帘工作时间=" & SerialPortSendBuffer(7) & " where DeviceID = " & DeviceID & ""
            frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
            frmMain.SqlCommand.ExecuteNonQuery()
        Else
            sqlStr = "INSERT INTO OtherParaTab (DeviceID,拔卡延时,门磁1延时,红外1延时,门磁2延时,红外2延时,红外3延时,总关开夜灯,允许任意键,窗帘工作时间) values (" & DeviceID & ",?,?,?,?,?,?," & CInt(0) & "," & CInt(0) & "," & SerialPortSendBuffer(7) & ")"
            frmMain.SqlCommand = New System.Data.OleDb.OleDbCommand(sqlStr, frmMain.sqlConnection)
            AddDelayParameters(frmMain.SqlCommand)
            frmMain.SqlCommand.ExecuteNonQuery()
        End If
        frmMain.sqlConnection.Close()
        MsgBox("保存成功！", MsgBoxStyle.Information, "提示！")
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        ' Only the attribute column opens the picker, owned by this form.
        If e.ColumnIndex = 1 Then
            FrmAttrFunTab.Show(Me)
        End If
    End Sub
End Class
