' Runs a device address search over the main form's link and records a chosen device's address
' back to the device. Starting a search sends a start command; each reply frame handed to
' RevDeviceMACInfo becomes a grid row with its MAC, address, type, version and stored remark.
' Saving a row first updates or adds the address in frmMain's device list and database, then sends
' the MAC and address to the device. The shared SerialPortSendBuffer gets its command bytes here
' before each frmMain.Data_Send call, and QueryState decides how incoming replies and grid clicks
' are handled.
Imports System.Data.OleDb


Public Class FrmDeviceMacTestSet
    ''' <summary>
    ''' 0 after a search is stopped, 1 while searching, 2 after a save is sent; RevDeviceMACInfo
    ''' updates rows in state 2 and appends rows otherwise.
    ''' </summary>
    Dim QueryState As Short

    '关闭事件
    Private Sub FrmDeviceMacTestSet_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        '关闭设备查找
        Button7_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Only the start button is enabled at first, so stopping and saving need a search to have
    ''' begun.
    ''' </summary>
    Private Sub FrmDeviceMacTestSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView1.Rows.Clear()
        Button7.Enabled = False
        Button1.Enabled = False
        Button6.Enabled = True
        Me.TopMost = False
    End Sub

    '设备地址查询
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        '判断网络连接 
        If SocketConnectState = False Then
            MsgBox("请先连接网络！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If

        ' A visible progress bar on the main form is used as the sign that saving is in progress;
        ' every action here refuses to run while it is shown.
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If

        QueryState = 1
        Button6.Enabled = False
        Button7.Enabled = True
        Button1.Enabled = True
        ' Old rows are cleared so the list holds only replies to this search.
        DataGridView1.Rows.Clear()

        '开始查询设备地址
        SerialPortSendBuffer(4) = &HB3
        ' Byte 4 is &HB3 in every command on this form and byte 5 selects the action; the
        ' Data_Send argument is one more than the last buffer index written.
        SerialPortSendBuffer(5) = &HFF

        frmMain.Data_Send(6)
        Me.TopMost = True
    End Sub

    '设备地址查询结束
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Button7_Click also runs when the form's handle is destroyed and before an upgrade; if
        ' saving is busy it returns here with QueryState unchanged.
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If

        ' The upgrade click in DataGridView1_CellContentClick only proceeds when this reset has
        ' happened.
        QueryState = 0

        Button7.Enabled = False
        Button1.Enabled = False
        Button6.Enabled = True

        SerialPortSendBuffer(4) = &HB3
        SerialPortSendBuffer(5) = &H5

        frmMain.Data_Send(6)
        Me.TopMost = False
    End Sub

    '保存地址数据
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The array has 13 elements, but only indexes 0 to 11 are copied into the send buffer.
        Dim mac(12) As Byte
        Dim i As Short
        Dim s As String

        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If

        ' With no device listed there is no row to save.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        ' Set before the save so the device's reply updates the existing row instead of adding a
        ' new one; declining the overwrite below leaves it at 2.
        QueryState = 2

        '先判断地址是否重复，重复的话是否覆盖当前地址
        If frmMain.DataGridView1.Rows.Count > 0 Then
            ' Addresses are compared with Val, so "010" and "10" match; if no row matches, the
            ' loop ends with i equal to the row count, e.g. 3 rows gives i = 3.
            For i = 0 To frmMain.DataGridView1.Rows.Count - 1
                If Val(DataGridView1.CurrentRow.Cells(2).Value) = Val(frmMain.DataGridView1.Rows(i).Cells(1).Value) Then   '地址相同
                    If MsgBox("地址重复，是否覆盖当前地址！", MsgBoxStyle.YesNo, "提示！") <> MsgBoxResult.Yes Then
                        Exit Sub
                    Else        '保存修改
                        ' The remark in this grid's column 8 is copied to column 6 of the main
                        ' list for the matching address.
                        frmMain.DataGridView1.Rows(i).Cells(6).Value = DataGridView1.CurrentRow.Cells(8).Value
                        frmMain.sqlConnection.Open()
                        ' The address is put into the SQL text as a number from Val, while the
                        ' remark goes in as a positional ? parameter; "" & turns an empty cell
                        ' into an empty string.
                        s = "Update DeviceList Set 备注=? where 设备地址 = " & Val(DataGridView1.CurrentRow.Cells(2).Value)
                        frmMain.SqlCommand = New OleDbCommand(s, frmMain.sqlConnection)
                        frmMain.SqlCommand.Parameters.AddWithValue("@remark", "" & DataGridView1.CurrentRow.Cells(8).Value)
                        frmMain.SqlCommand.ExecuteNonQuery()
                        frmMain.sqlConnection.Close()
                        Exit For
                    End If
                End If
            Next

            ' FrmSearch's grid is emptied and filled with exactly one row before
            ' frmMain.DeviceListAdd is called.
            FrmSearch.DataGridView1.Rows.Clear()
            '再查找无地址设备
            If i = frmMain.DataGridView1.Rows.Count Then
                FrmSearch.DataGridView1.Rows.Add()
                ' Column 0 gets this grid's row count, not the index of the selected row.
                FrmSearch.DataGridView1.Rows(FrmSearch.DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count
                FrmSearch.DataGridView1.Rows(FrmSearch.DataGridView1.Rows.Count - 1).Cells(1).Value = DataGridView1.CurrentRow.Cells(2).Value
                FrmSearch.DataGridView1.Rows(FrmSearch.DataGridView1.Rows.Count - 1).Cells(2).Value = DataGridView1.CurrentRow.Cells(3).Value
                FrmSearch.DataGridView1.Rows(FrmSearch.DataGridView1.Rows.Count - 1).Cells(3).Value = DataGridView1.CurrentRow.Cells(4).Value
                FrmSearch.DataGridView1.Rows(FrmSearch.DataGridView1.Rows.Count - 1).Cells(4).Value = DataGridView1.CurrentRow.Cells(5).Value
                
                frmMain.DeviceListAdd()

                '保存修改
                If frmMain.DataGridView1.Rows.Count > 0 Then
                    ' The list is searched again after DeviceListAdd so the remark can be written
                    ' to the row for this address.
                    For i = 0 To frmMain.DataGridView1.Rows.Count - 1
                        If Val(DataGridView1.CurrentRow.Cells(2).Value) = Val(frmMain.DataGridView1.Rows(i).Cells(1).Value) Then   '地址相同
                            frmMain.DataGridView1.Rows(i).Cells(6).Value = DataGridView1.CurrentRow.Cells(8).Value
                            frmMain.sqlConnection.Open()
                            s = "Update DeviceList Set 备注=? where 设备地址 = " & Val(DataGridView1.CurrentRow.Cells(2).Value)
                            frmMain.SqlCommand = New OleDbCommand(s, frmMain.sqlConnection)
                            frmMain.SqlCommand.Parameters.AddWithValue("@remark", "" & DataGridView1.CurrentRow.Cells(8).Value)
                            frmMain.SqlCommand.ExecuteNonQuery()
                            frmMain.sqlConnection.Close()
                            Exit For
                        End If
                    Next
                End If
            End If
            
        Else     '表格为空，新建一行
            ' An empty main list takes the same add-then-store-remark path, without the duplicate
            ' check.
            FrmSearch.DataGridView1.Rows.Clear()

            FrmSearch.DataGridView1.Rows.Add()
            FrmSearch.DataGridView1.Rows(FrmSearch.DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count
            FrmSearch.DataGridView1.Rows(FrmSearch.DataGridView1.Rows.Count - 1).Cells(1).Value = DataGridView1.CurrentRow.Cells(2).Value
            FrmSearch.DataGridView1.Rows(FrmSearch.DataGridView1.Rows.Count - 1).Cells(2).Value = DataGridView1.CurrentRow.Cells(3).Value
            FrmSearch.DataGridView1.Rows(FrmSearch.DataGridView1.Rows.Count - 1).Cells(3).Value = DataGridView1.CurrentRow.Cells(4).Value
            FrmSearch.DataGridView1.Rows(FrmSearch.DataGridView1.Rows.Count - 1).Cells(4).Value = DataGridView1.CurrentRow.Cells(5).Value
            
            frmMain.DeviceListAdd()

            '保存修改
            If frmMain.DataGridView1.Rows.Count > 0 Then
                For i = 0 To frmMain.DataGridView1.Rows.Count - 1
                    If Val(DataGridView1.CurrentRow.Cells(2).Value) = Val(frmMain.DataGridView1.Rows(i).Cells(1).Value) Then   '地址相同
                        frmMain.DataGridView1.Rows(i).Cells(6).Value = DataGridView1.CurrentRow.Cells(8).Value
                        frmMain.sqlConnection.Open()
                        s = "Update DeviceList Set 备注=? where 设备地址 = " & Val(DataGridView1.CurrentRow.Cells(2).Value)
                        frmMain.SqlCommand = New OleDbCommand(s, frmMain.sqlConnection)
                        frmMain.SqlCommand.Parameters.AddWithValue("@remark", "" & DataGridView1.CurrentRow.Cells(8).Value)
                        frmMain.SqlCommand.ExecuteNonQuery()
                        frmMain.sqlConnection.Close()
                        Exit For
                    End If
                Next
            End If
            
        End If

        ' The one-row staging grid is emptied again once the main list has been updated.
        FrmSearch.DataGridView1.Rows.Clear()


        ' The MAC text in column 1 is converted into bytes, which are sent so the device can match
        ' it.
        frmMain.StringToHexArray(DataGridView1.CurrentRow.Cells(1).Value, mac)
        SerialPortSendBuffer(4) = &HB3
        SerialPortSendBuffer(5) = &H1

        ' The 12 MAC bytes fill buffer indexes 6 to 17.
        For i = 0 To 11
            SerialPortSendBuffer(6 + i) = mac(i)
        Next

        '设备编号
        SerialPortSendBuffer(18) = CByte(Val(DataGridView1.CurrentRow.Cells(2).Value) Mod 256)
        ' The address is sent low byte first: 300 gives 44 then 1; an address of 65536 or more
        ' makes CByte throw OverflowException.
        SerialPortSendBuffer(19) = CByte(Val(DataGridView1.CurrentRow.Cells(2).Value) \ 256)

        frmMain.Data_Send(20)

    End Sub

    '接收设备地址
    Public Sub RevDeviceMACInfo(ByVal pBuf As Byte(,))
        Dim s, m As String
        Dim i, h As Short
        Dim DeviceType As Short
        
        ' Only frames whose byte 4 is 3 are handled; the others are ignored, and only row 0 of
        ' pBuf is read.
        If pBuf(0, 4) <> 3 Then
            Exit Sub
        End If

        'MAC地址
        s = String.Format("{0:X2}", pBuf(0, 5)) & String.Format("{0:X2}", pBuf(0, 6)) & _
            String.Format("{0:X2}", pBuf(0, 7)) & String.Format("{0:X2}", pBuf(0, 8)) & _
            String.Format("{0:X2}", pBuf(0, 9)) & String.Format("{0:X2}", pBuf(0, 10)) & _
            String.Format("{0:X2}", pBuf(0, 11)) & String.Format("{0:X2}", pBuf(0, 12)) & _
            String.Format("{0:X2}", pBuf(0, 13)) & String.Format("{0:X2}", pBuf(0, 14)) & _
            String.Format("{0:X2}", pBuf(0, 15)) & String.Format("{0:X2}", pBuf(0, 16))

        '寻找重复物理地址
        If QueryState = 2 Then
            ' The MAC from bytes 5 to 16 is 24 uppercase hex characters; in state 2 every row with
            ' that MAC gets its address from byte 17 (low) and 18 (high), e.g. 44 and 1 give 300.
            For i = 0 To DataGridView1.Rows.Count - 1
                If s = DataGridView1.Rows(i).Cells(1).Value Then
                    DataGridView1.Rows(i).Cells(2).Value = Val(pBuf(0, 18)) * 256 + Val(pBuf(0, 17))
                End If
            Next
        Else
            ' In states 0 and 1 each reply adds a new row, so a device that answers twice is
            ' listed twice.
            DataGridView1.Rows.Add()
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = s
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = Val(pBuf(0, 18)) * 256 + Val(pBuf(0, 17))

            ' The type number is read high byte first (19 then 20), the opposite order from the
            ' address bytes.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value = Val(pBuf(0, 19)) * 256 + Val(pBuf(0, 20))
            s = ""
            frmMain.DeviceNumberToDeviceTypeName(DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value, s, DeviceType, h)
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(4).Value = s

            '设备版本号
            m = String.Format("{0:X2}", pBuf(0, 21)) & String.Format("{0:X2}", pBuf(0, 22)) & "-" & _
                String.Format("{0:X2}", pBuf(0, 23)) & "-" & _
                String.Format("{0:X2}", pBuf(0, 24))
            ' The version is four bytes shown as hex, e.g. 12 34 05 06 gives "1234-05-06".
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(5).Value = m

            ' This label is the text the column 7 click looks for before setting buffer byte 18.
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(7).Value = "提示灯"

            '加载备注
            frmMain.sqlConnection.Open()
            ' The remark is the sixth field of the first DeviceList row with this address; with no
            ' such row, column 8 stays empty.
            s = "select * from DeviceList where 设备地址 = " & Val(DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value) & ""
            frmMain.SqlCommand = New OleDbCommand(s, frmMain.sqlConnection)
            frmMain.DataReader = frmMain.SqlCommand.ExecuteReader
            If frmMain.DataReader.Read Then
                DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(8).Value = frmMain.DataReader(5)
            End If
            frmMain.sqlConnection.Close()

        End If
        
    End Sub

    '设备网络
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Shown modally, so this form waits until the network form closes.
        FrmNet.ShowDialog()
    End Sub

    ''' <summary>
    ''' Column 6 opens the upgrade window and column 7 sends the indicator light command; clicks in
    ''' other columns do nothing.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim mac(12) As Byte
        Dim i As Short

        '如果是设备升级则弹出升级窗口
        If e.ColumnIndex = 6 Then       '触发设备升级
            '关闭设备查找
            Call Button7_Click(sender, e)

            ' The stop call just above sets QueryState to 0 unless saving was busy, in which case
            ' this message is shown instead.
            If QueryState = 0 Then        '查询完毕之后才行
                FrmUpdata.TopMost = True
                Me.TopMost = False
                ' The device details are written, and the MAC copied into FrmUpdata.DeviceMac,
                ' only when showflag is set; otherwise the window opens unchanged.
                If FrmUpdata.showflag = True Then
                    '显示当前设备参数
                    FrmUpdata.TextBoxrcv.Text = FrmUpdata.TextBoxrcv.Text & "当前升级的设备参数：" & vbNewLine
                    FrmUpdata.TextBoxrcv.Text = FrmUpdata.TextBoxrcv.Text & "唯一MAC： " & DataGridView1.CurrentRow.Cells(1).Value & vbNewLine
                    FrmUpdata.TextBoxrcv.Text = FrmUpdata.TextBoxrcv.Text & "地址：    " & DataGridView1.CurrentRow.Cells(2).Value & vbNewLine
                    FrmUpdata.TextBoxrcv.Text = FrmUpdata.TextBoxrcv.Text & "设备名称：" & DataGridView1.CurrentRow.Cells(4).Value & vbNewLine
                    FrmUpdata.TextBoxrcv.Text = FrmUpdata.TextBoxrcv.Text & "版本日期：" & DataGridView1.CurrentRow.Cells(5).Value & vbNewLine
                    ' Moving the caret to the end keeps the newest text in view.
                    FrmUpdata.TextBoxrcv.SelectionStart = FrmUpdata.TextBoxrcv.Text.Length
                    FrmUpdata.TextBoxrcv.Focus()

                    frmMain.StringToHexArray(DataGridView1.CurrentRow.Cells(1).Value, FrmUpdata.DeviceMac)
                End If

                ' The window is shown while it is topmost, so it comes to the front, and then it
                ' is allowed to drop behind other windows.
                FrmUpdata.Show()
                FrmUpdata.TopMost = False
            Else
                MsgBox("请退出设备MAC后再操作！", MsgBoxStyle.Information, "提示！")
            End If
        ElseIf e.ColumnIndex = 7 Then   '触发闪烁提示
            ' The light command needs QueryState 1 or 2, meaning a search is running or a save has
            ' been sent.
            If QueryState = 0 Then
                MsgBox("请在查询设备状态下操作！", MsgBoxStyle.Information, "提示！")
            Else
                ' Byte 18 is set to 1 only when the cell has the label that every new row gets;
                ' otherwise it keeps whatever the last command left there.
                If DataGridView1.CurrentRow.Cells(7).Value.ToString = "提示灯" Then
                    DataGridView1.CurrentRow.Cells(7).Value = "提示灯"
                    SerialPortSendBuffer(18) = &H1
                End If

                frmMain.StringToHexArray(DataGridView1.CurrentRow.Cells(1).Value, mac)
                '切换设备工作模式
                SerialPortSendBuffer(4) = &HB3
                SerialPortSendBuffer(5) = &H6

                '把地址写到buf里
                For i = 0 To 11
                    ' The selected device's 12 MAC bytes go into indexes 6 to 17, as in a save.
                    SerialPortSendBuffer(6 + i) = mac(i)
                Next

                ' Nineteen bytes are sent, which ends at index 18, the byte set above.
                frmMain.Data_Send(19)
            End If
        End If

    End Sub
End Class
