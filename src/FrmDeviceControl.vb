' Lets the user view, switch and rename the circuits of one device chosen from frmMain's device
' list. Picking a device looks up its DeviceID by address and loads its circuits, in ascending
' circuit number order, from the database into the grid. It then asks for their states through the
' shared SerialPortSendBuffer and frmMain.Data_Send. RevCurcuitStatus later paints the reply onto
' the grid rows by index. The selection handler must run first, because it sets DeviceID and
' DeviceAddr, which saving, replies and control clicks all rely on.
Imports System.Data.OleDb

Public Class FrmDeviceControl
    ''' <summary>
    ''' Set from column 0 of the matching DeviceList row and used as the key for the CurcuitName
    ''' updates; stays 0 until a device is selected.
    ''' </summary>
    Dim DeviceID As Long    '从数据库中读取的设备号
    ''' <summary>
    ''' Assigned only in the selection handler, since Load declares a local of the same name.
    ''' Incoming replies are filtered against it, and outgoing frames carry it.
    ''' </summary>
    Dim DeviceAddr As Short  '设置的设备地址号
    ''' <summary>
    ''' FrmAttrFunTab is shown with this form as owner from the grid click, so it is closed along
    ''' with this form.
    ''' </summary>
    Private Sub FrmDeviceControl_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        FrmAttrFunTab.Close()
    End Sub

    ''' <summary>
    ''' Fills the combo with "address typename" entries for devices whose type reports at least one
    ''' circuit. The first item added moves SelectedIndex from -1 to 0, which loads that device.
    ''' With no such devices nothing is selected and the grid stays empty.
    ''' </summary>
    Private Sub FrmDeviceControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim DeviceAddr As Short
        Dim DeviceTypeName As String
        Dim CurcuitNum, CurcuitMaxNum As Integer
        Dim n As Short

        For n = 0 To frmMain.DataGridView1.Rows.Count - 1
            DeviceTypeName = ""
            Call frmMain.DeviceNumberToDeviceTypeName(Val(frmMain.DataGridView1.Rows(n).Cells(2).Value), DeviceTypeName, CurcuitNum, CurcuitMaxNum)

            If CurcuitMaxNum > 0 Then
                DeviceTypeName = frmMain.DataGridView1.Rows(n).Cells(3).Value.ToString
                DeviceAddr = frmMain.DataGridView1.Rows(n).Cells(1).Value
                ComboBox1.Items.Add(CStr(DeviceAddr) + " " + DeviceTypeName)
                ComboBox1.SelectedIndex = 0  '设置默认显示的项目
            End If

        Next

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Static, so it keeps the last handled index across calls; its start value differs from
        ' any index the combo produces, so the first selection always passes the check.
        Static lngLast As Integer = &HFFFE
        Dim i, bytData As Short
        Dim strSql As String
        Dim comboStr As String
        If lngLast <> ComboBox1.SelectedIndex Then  '防止在临时修改下拉列表参数时，调用本函数
            lngLast = ComboBox1.SelectedIndex

            comboStr = Trim(ComboBox1.Text)
            ' The address is the text before the first space. For "12 Switch", i is 3 and Mid
            ' gives "12 ", which converts to 12.
            i = InStr(Trim(ComboBox1.Text), " ")
            bytData = Mid(comboStr, 1, i)
            DeviceAddr = bytData

            DataGridView1.Rows.Clear()

            frmMain.sqlConnection.Open()  '连接数据 
            strSql = "select * from DeviceList where 设备地址 = " & bytData & ""   '把DeviceList数据表里面所有字段都选出来了
            frmMain.SqlCommand = New OleDbCommand(strSql, frmMain.sqlConnection)  '对数据库进行操作的时候，要将命令送到数据库，这条命令就是sqlcommand命令
            frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()   '将命令送给数据库

            If frmMain.DataReader.Read() Then
                ' Only the first DeviceList row with this address is used.
                DeviceID = frmMain.DataReader(0)  '将数据库中的设备号读取出来。这里是读取DeviceList数据表不同字段的值
                ' Ascending order makes row i match the i-th status pair in RevCurcuitStatus.
                strSql = "select * from CurcuitName where DeviceID = " & DeviceID & " Order by 回路号 ASC"   '按回路号从小到大的顺序排列
                frmMain.SqlCommand = New OleDbCommand(strSql, frmMain.sqlConnection)
                frmMain.DataReader = frmMain.SqlCommand.ExecuteReader()  '将命令送给数据库

                While frmMain.DataReader.Read()
                    DataGridView1.Rows.Add()  '在dataGridView1的最后添加一行
                    ' Grid columns are 0 circuit number, 1 state, 2 name, 3 attribute. The state
                    ' shows closed until a status reply arrives.
                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = frmMain.DataReader(2)
                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = "已关闭"    '设置回路状态
                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = frmMain.DataReader(3)
                    DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value = frmMain.DataReader(4)
                End While
            End If
            frmMain.sqlConnection.Close()  '关闭数据库

            ' A visible progress bar means a save is still in progress, so no request is sent
            ' then.
            If frmMain.ToolStripProgressBar1.Visible Then
                MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Else
                SerialPortSendBuffer(3) = 0
                SerialPortSendBuffer(4) = &HAD         '读回路状态
                frmMain.Data_Send(5)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Row 0 of pBuf holds the frame: byte 1 is the length, byte 2 the device address.
    ''' </summary>
    Public Sub RevCurcuitStatus(ByVal pBuf(,) As Byte) '显示协调器发送过来的回路状态
        Dim i As Short

        If pBuf(0, 2) <> DeviceAddr Then Exit Sub 'The device addr is not correct.
        If pBuf(0, 1) <= 4 Then Exit Sub 'The circuit status is invalid!

        ' Each circuit is a byte pair from byte 4: a mode byte, then a value byte. Byte 1 is the
        ' length, so 10 gives i = 0 to 2, which is three pairs in bytes 4 to 9. Row i is the i-th
        ' circuit in ascending 回路号 order, as the grid was loaded. Pairs beyond the grid's rows
        ' are not shown.
        For i = 0 To Math.Min((pBuf(0, 1) - 6) \ 2, DataGridView1.Rows.Count - 1)
            If pBuf(0, i * 2 + 4) = 0 Then
                If pBuf(0, i * 2 + 5) = 0 Then
                    DataGridView1.Rows(i).Cells(1).Value = "已关闭"
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.White
                Else
                    DataGridView1.Rows(i).Cells(1).Value = "已打开"
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.Green
                End If
            ElseIf pBuf(0, i * 2 + 4) = 1 Then
                If pBuf(0, i * 2 + 5) = 0 Then
                    DataGridView1.Rows(i).Cells(1).Value = "已关闭"
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.White
                Else
                    ' The value byte is shown as a percentage of 250, so 125 gives 50% and 250
                    ' gives 100%. A mode byte other than 0 or 1 leaves the row unchanged.
                    DataGridView1.Rows(i).Cells(1).Value = "已打开" & pBuf(0, i * 2 + 5) / 2.5 & "%"
                    DataGridView1.Rows(i).DefaultCellStyle.BackColor = Color.Green
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves the grid, then pushes the new names into frmMain's tree and grids, then starts the
    ''' timed configuration send.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim i, k, n, DevIndex As Short
        Dim strSql As String
        Dim TempText As String
        Dim TempText5 As String


        frmMain.sqlConnection.Open()  '连接数据 
        Try
            For i = 0 To DataGridView1.Rows.Count - 1
                ' OleDb binds "?" parameters by position, so the name must be added before the
                ' attribute. The "" & prefix turns an empty cell into an empty string.
                strSql = "UPDATE CurcuitName set 回路名称= ?,回路属性=? where DeviceID= " & DeviceID & " AND 回路号=" & Val(DataGridView1.Rows(i).Cells(0).Value) & ""
                frmMain.SqlCommand = New OleDbCommand(strSql, frmMain.sqlConnection)  '对数据库进行操作的时候，要将命令送到数据库，这条命令就是sqlcommand命令
                frmMain.SqlCommand.Parameters.AddWithValue("?", "" & DataGridView1.Rows(i).Cells(2).Value)
                frmMain.SqlCommand.Parameters.AddWithValue("?", "" & DataGridView1.Rows(i).Cells(3).Value)
                frmMain.SqlCommand.ExecuteNonQuery()
            Next
        Finally
            ' Runs even if an update throws, so the shared connection is not left open.
            frmMain.sqlConnection.Close()  '关闭数据库
        End Try


        '检查回路名称是否与设备回路名称是一致的，不一致则更新
        For i = 0 To frmMain.TreeViewWGDev.Nodes.Count - 1

            TempText = frmMain.TreeViewWGDev.Nodes(i).Text
            TempText5 = Trim(TempText)
            k = InStr(TempText5, " ")
            ' Tree nodes use the same "address name" text as the combo, parsed the same way.
            n = Mid(TempText5, 1, k)
            If n = DeviceAddr Then
                '比较设备回路数量与设备回路数量是否相等
                If DataGridView1.Rows.Count - 1 = frmMain.TreeViewWGDev.Nodes(i).Nodes.Count - 1 Then
                    '数量相等，则比较回路名称;管理模式下不变的回路名称
                    For DevIndex = 0 To DataGridView1.Rows.Count - 1
                        TempText = frmMain.TreeViewWGDev.Nodes(i).Nodes(DevIndex).Text
                        TempText5 = Trim(TempText)
                        k = InStr(TempText5, "#")
                        ' Keeps the child text up to and including the first "#" and appends the
                        ' new name. For example, "3#Old" becomes "3#New". Children are matched to
                        ' grid rows by position.
                        frmMain.TreeViewWGDev.Nodes(i).Nodes(DevIndex).Text = Mid(TempText, 1, k) & DataGridView1.Rows(DevIndex).Cells(2).Value  '管理模式下改变后的回路名称
                    Next
                Else
                    MsgBox("对应的设备回路个数与设备回路不相符！", MsgBoxStyle.Information, "提示！")
                    ' Leaves only the tree loop, so the grid updates below still run.
                    Exit For
                End If
            End If
        Next

        '更新主程序中DataGridView1（总列表）和DataGridView2（设备回路）的回路名称
        For i = 0 To frmMain.DataGridViewDevCur.Rows.Count - 1
            ' In DataGridViewDevCur, column 0 is the address, column 3 the circuit number and
            ' column 4 the name. Rows are matched by circuit number, not by position.
            If Val(frmMain.DataGridViewDevCur.Rows(i).Cells(0).Value) = DeviceAddr Then
                For k = 0 To DataGridView1.Rows.Count - 1
                    If Val(frmMain.DataGridViewDevCur.Rows(i).Cells(3).Value) = Val(DataGridView1.Rows(k).Cells(0).Value) Then
                        frmMain.DataGridViewDevCur.Rows(i).Cells(4).Value = DataGridView1.Rows(k).Cells(2).Value
                    End If
                Next
            End If
        Next

        For i = 0 To frmMain.DataGridViewControlCur.Rows.Count - 1
            ' Here the address is column 1, the circuit number column 4 and the name column 5.
            If Val(frmMain.DataGridViewControlCur.Rows(i).Cells(1).Value) = DeviceAddr Then
                For k = 0 To DataGridView1.Rows.Count - 1
                    If Val(frmMain.DataGridViewControlCur.Rows(i).Cells(4).Value) = Val(DataGridView1.Rows(k).Cells(0).Value) Then
                        frmMain.DataGridViewControlCur.Rows(i).Cells(5).Value = DataGridView1.Rows(k).Cells(2).Value
                    End If
                Next
            End If
        Next


        SerialPortSendDataType = frmMain.CurcuitAttrcfg
        frmMain.TimerCFG.Enabled = True  '定时器，依次发送“设备属性，设备用途，所属小区，所在楼栋，所在楼层，设备回路（名称，属性，属性值）”
        ' Only the frame header is filled here; TimerCFG does the sending, driven by
        ' SerialPortSendDataType.
        SerialPortSendBuffer(3) = 0
        SerialPortSendBuffer(4) = frmMain.CurcuitAttrcfg  '设置设备回路
        SerialPortSendBuffer(5) = DeviceAddr

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Dim i As Short

        ' The frame has the device address in byte 5, then one byte per row from byte 6. Rows
        ' before the clicked row get FF, and the clicked row gets 00 or FA depending on its shown
        ' state. The loop stops at the clicked row, so i is its index. Clicking row 2 fills bytes
        ' 6 to 8 and sends length 9.
        If e.ColumnIndex = 1 Then  '点击回路状态时，发送控制命令
            If frmMain.ToolStripProgressBar1.Visible Then
                MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Else
                SerialPortSendBuffer(3) = 0
                SerialPortSendBuffer(4) = &HAF
                SerialPortSendBuffer(5) = DeviceAddr
                For i = 0 To DataGridView1.Rows.Count - 1
                    If i = DataGridView1.CurrentRow.Index Then
                        ' Any state other than closed, including a percentage, is treated as open
                        ' and gets the close byte.
                        If DataGridView1.CurrentRow.Cells(1).Value <> "已关闭" Then
                            SerialPortSendBuffer(6 + i) = &H0  '关闭超双稳直流锁存继电器JBXC-3000
                            Exit For
                        Else
                            SerialPortSendBuffer(6 + i) = &HFA  '打开超双稳直流锁存继电器JBXC-3000
                            Exit For
                        End If
                    Else
                        SerialPortSendBuffer(6 + i) = &HFF  '不控制的回路设置
                    End If
                Next
                frmMain.Data_Send(7 + i)
            End If
        ElseIf e.ColumnIndex = 3 Then  '弹出设置属性
            ' Shown owned by this form and closed from HandleDestroyed.
            FrmAttrFunTab.Show(Me)
        End If
    End Sub
End Class
