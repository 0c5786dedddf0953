''' <summary>
''' Edits which function and which scenes each device key triggers, using three grids. DataGridView1
''' lists the keys, DataGridView2 lists every scene of every area with a tick column, and
''' DataGridView3 is the working table of rows keyed by device address and key number. On load, the
''' scene list and the device combo are filled from frmMain's connection and device grid. Choosing a
''' device, or switching between the all-devices and single-device radio buttons, rebuilds
''' DataGridView1 and DataGridView3 through LoadDeviceInputSetTable and then overlays stored rows
''' through ReadDataLoadToTab, in that order. Button1 writes the ticked scenes or the key's function
''' into DataGridView3, the delete and clear handlers remove or blank rows there, and saving
''' replaces the stored rows with DataGridView3 before arming frmMain's send timer. Every query
''' borrows frmMain's connection, command and reader, opening and closing the connection around it,
''' and _DeviceID carries the single-device ID from loading to saving.
''' </summary>
Public Class FrmDeviceSet

    ''' <summary>
    ''' Closes the default FrmKeyFunTab instance, which DataGridView1_CellContentClick shows, so the
    ''' function picker does not stay open after this form's window is destroyed.
    ''' </summary>
    Private Sub FrmDeviceSet_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
        FrmKeyFunTab.Close()
    End Sub

    ''' <summary>
    ''' DeviceList ID (reader column 0) of the device shown in single-device mode; 0 means none was
    ''' found. Only LoadDeviceInputSetTable sets it, and in single-device mode both
    ''' ReadDataLoadToTab and ToolStripButtonSave_Click do nothing while it is 0.
    ''' </summary>
    Dim _DeviceID As Long
    ''' <summary>
    ''' Builds the scene checklist first, then the device combo, then selects a device. The
    ''' selection runs ComboBox1_SelectedIndexChanged, which needs DataGridView2 to be filled
    ''' already before it can tick scenes.
    ''' </summary>
    Private Sub FrmDeviceSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SearchField As String   '查询的字段
        Dim AreaNumber As Long
        _DeviceID = 0   '初始化后为0

        DataGridView2.Rows.Clear()
        '添加对话框中的列表数据
        frmMain.sqlConnection.Open()  '打开数据库连接
        ' Areas come in area-number order and scenes within each area in scene-number order, so
        ' DataGridView2 rows are grouped by area in ascending order.
        SearchField = "select * from Area Order by 区域号 ASC"
        frmMain.SqlCommand = New OleDb.OleDbCommand(SearchField, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader
        While frmMain.DataReader.Read  '读取区域号
            ' Column 0 of the Area row is matched against Scene.AreaID. The area value shown in
            ' the grid, written below, is column 1 of the same Area row.
            AreaNumber = frmMain.DataReader.Item(0)
            SearchField = "select * from Scene where AreaID = " & AreaNumber & " Order by 场景号 ASC"
            frmMain.SqlCommand = New OleDb.OleDbCommand(SearchField, frmMain.sqlConnection)
            ' The inner reader is opened while the outer Area reader is still positioned on its
            ' row. The outer one lives in frmMain.DataReader, so the inner one is kept in a local
            ' variable.
            Dim DataReader As OleDb.OleDbDataReader = frmMain.SqlCommand.ExecuteReader
            While DataReader.Read
                DataGridView2.Rows.Add()
                ' The area cell comes from the outer reader's current Area row, so every scene of
                ' one area repeats the same area value.
                DataGridView2.Rows(DataGridView2.Rows.Count - 1).Cells(1).Value = frmMain.DataReader.Item(1)  '读取区域号
                DataGridView2.Rows(DataGridView2.Rows.Count - 1).Cells(2).Value = DataReader.Item(2)  '读取场景号
                DataGridView2.Rows(DataGridView2.Rows.Count - 1).Cells(3).Value = DataReader.Item(3)   '读取场景名称
            End While
        End While
        frmMain.sqlConnection.Close()  '关闭数据库连接

        Dim Address As Short
        Dim KeyNumber As Integer
        Dim DeviceName As String
        Dim Sum As Integer
        ' In frmMain's device grid, this code reads the address from column 1, the device type
        ' number from column 2 and the device name from column 3.
        For i As Short = 0 To frmMain.DataGridView1.Rows.Count - 1 Step 1
            DeviceName = ""
            ' DeviceName, KeyNumber and Sum are handed to frmMain's converter and read afterwards.
            ' Only KeyNumber decides anything here, and DeviceName is cleared before each call and
            ' then replaced by the grid's name.
            frmMain.DeviceNumberToDeviceTypeName(Val(frmMain.DataGridView1.Rows(i).Cells(2).Value), DeviceName, KeyNumber, Sum)  '将设备号转换为中文名称
            If KeyNumber > 0 Then  '非0按键的设备添加到组合条目下面
                DeviceName = frmMain.DataGridView1.Rows(i).Cells(3).Value.ToString   '读取设备名称，添加到组合条目下面
                Address = frmMain.DataGridView1.Rows(i).Cells(1).Value  '读取设备地址添加到组合条目下面
                ' Each item reads "address name", for example "12 Hall". LoadDeviceInputSetTable
                ' later takes the address back from the text before the first space, and the
                ' FindString below matches on "12 ".
                ComboBox1.Items.Add(Address & " " & DeviceName)
            End If
        Next

        ' Setting the index raises SelectedIndexChanged, which builds the key list and the map
        ' before the sync below.
        ' The combo lists only devices with keys, so the clicked device is found by its address.
        ComboBox1.SelectedIndex = Math.Max(ComboBox1.FindString(frmMain.DataGridView1.CurrentRow.Cells(1).Value & " "), 0)
        ' Passing Nothing for the mouse arguments works because the handler never reads them. It
        ' ticks the scenes bound to DataGridView1's current row.
        DataGridView1_MouseClick(sender, Nothing)


    End Sub

    ''' <summary>
    ''' Rebuilds the key grids for the chosen device, then refreshes the scene ticks for
    ''' DataGridView1's current row. The static Tab_Index starts at &amp;HFFFE, so the first
    ''' selection differs from it and runs; choosing the same index again returns early without
    ''' reloading.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Static Tab_Index As Integer = &HFFFE
        If Tab_Index = ComboBox1.SelectedIndex Then
            Exit Sub
        End If
        Tab_Index = ComboBox1.SelectedIndex

        ' Order matters here. LoadDeviceInputSetTable resets DataGridView3 to one blank row per
        ' key, and ReadDataLoadToTab then fills and extends those rows from the database; in the
        ' other order the stored rows would be wiped.
        LoadDeviceInputSetTable()  '填充列表的设备
        ReadDataLoadToTab()   '将保存的数据加载到表中

        ' Unlike DataGridView1_MouseClick, this hands the function text straight to GetAttrType
        ' rather than through FrmEditFunTab.SearchFun. A result other than 255 means the name is
        ' one GetAttrType lists, so scenes can be bound; otherwise the scene list is greyed out.
        If GetAttrType(DataGridView1.CurrentRow.Cells(5).Value.ToString) <> 255 Then   '选中的表格中的
            Dim i As Short
            DataGridView2.Enabled = True
            DataGridView2.DefaultCellStyle.BackColor = Color.White

            ' All ticks are cleared first so that, after the loop below, only the scenes bound to
            ' the current key stay ticked.
            For i = 0 To DataGridView2.Rows.Count - 1 Step 1   '将所有的数据置为false
                DataGridView2.Rows(i).Cells(0).Value = False
            Next

            Dim Count As Short
            For i = 0 To DataGridView3.Rows.Count - 1 Step 1   '循环判断选中的按键是否有设置有场景
                ' A DataGridView3 row belongs to the key when its address (column 0) and key
                ' number (column 1) equal the key row's columns 1 and 3. Each such row ticks the
                ' scene whose area and scene number match its columns 4 and 5. For example, rows
                ' for address 3 key 2 holding area 1 scene 4 and area 2 scene 1 tick those two
                ' scenes.
                If Val(DataGridView1.CurrentRow.Cells(1).Value) = Val(DataGridView3.Rows(i).Cells(0).Value) And Val(DataGridView1.CurrentRow.Cells(3).Value) = Val(DataGridView3.Rows(i).Cells(1).Value) Then
                    For Count = 0 To DataGridView2.Rows.Count - 1 Step 1
                        If Val(DataGridView2.Rows(Count).Cells(1).Value) = Val(DataGridView3.Rows(i).Cells(4).Value) And Val(DataGridView2.Rows(Count).Cells(2).Value) = Val(DataGridView3.Rows(i).Cells(5).Value) Then
                            DataGridView2.Rows(Count).Cells(0).Value = True
                        End If
                    Next
                End If
            Next
        Else
            Dim Count As Short
            ' Disabling and greying the grid stops the user ticking scenes for a function that
            ' takes none.
            DataGridView2.Enabled = False
            DataGridView2.DefaultCellStyle.BackColor = Color.Silver

            For Count = 0 To DataGridView2.Rows.Count - 1 Step 1   '将所有的数据置为false
                DataGridView2.Rows(Count).Cells(0).Value = False
            Next

        End If

    End Sub

    ''' <summary>
    ''' Switches to single-device mode. The Enabled check turns a click in the current mode into a
    ''' no-op, so the grids are rebuilt only on a real change; the scene ticks are not refreshed
    ''' here.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        If ComboBox1.Enabled = False Then   '选中条目时使用
            RadioButton1.Checked = False
            RadioButton2.Checked = True
            ComboBox1.Enabled = True

            LoadDeviceInputSetTable()  '填充列表的设备
            ReadDataLoadToTab()
        End If
    End Sub

    ''' <summary>
    ''' Switches to all-devices mode with the same no-op guard. ComboBox1 is disabled because every
    ''' device with keys is listed.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        If ComboBox1.Enabled = True Then
            RadioButton1.Checked = True
            RadioButton2.Checked = False
            ComboBox1.Enabled = False

            LoadDeviceInputSetTable()  '填充列表的设备
            ReadDataLoadToTab()
        End If
    End Sub

    '加载设备的表格内容
    Private Sub LoadDeviceInputSetTable()
        Dim Address As Short              '设备地址
        Dim Address2 As Short              '设备地址暂存
        Dim KeyNumber As Integer       '按键号
        Dim DeviceName As String
        Dim Sum As Integer
        Dim jj As Short

        ' In all-devices mode, each device whose type reports keys gets KeyNumber rows: keys
        ' numbered from 1, named "按键" plus that number, with function "空". Column 0 is the running
        ' row count, so it continues across devices; devices with 2 and 3 keys give rows 1 to 5,
        ' with the second device's keys numbered 1 to 3. _DeviceID is left untouched in this mode.
        If RadioButton1.Checked = True Then
            '添加列表的行数
            '清除所有行
            DataGridView1.Rows.Clear()
            For jj = 0 To frmMain.DataGridView1.Rows.Count - 1 Step 1
                DeviceName = ""
                frmMain.DeviceNumberToDeviceTypeName(Val(frmMain.DataGridView1.Rows(jj).Cells(2).Value), DeviceName, KeyNumber, Sum)  '将设备号转换为中文名称
                If KeyNumber > 0 Then
                    DeviceName = frmMain.DataGridView1.Rows(jj).Cells(3).Value.ToString   '读取设备名称
                    Address = frmMain.DataGridView1.Rows(jj).Cells(1).Value  '读取设备地址
                    For jj2 As Short = 1 To KeyNumber Step 1   '循环键值
                        DataGridView1.Rows.Add()   '增加条目
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count   '序号
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = Address  '设备配置
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = DeviceName  '设备名称
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value = jj2   '按键号
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(4).Value = "按键" & jj2  '按键名称
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(5).Value = "空"  '按键功能
                    Next

                End If
            Next
        ElseIf RadioButton2.Checked = True Then
            Dim Name As String
            Dim ii As Short
            ' The address is the text up to and including the first space, converted to a number.
            ' For "12 Hall", InStr gives 3, Mid returns "12 " and Address becomes 12.
            Name = Trim(ComboBox1.Text)                          '获取组合条目名称
            jj = InStr(Trim(ComboBox1.Text), " ")                 '查询空格
            Address = Mid(Name, 1, jj)          '获取设备地址
            DataGridView1.Rows.Clear()
            ' Cleared before the search so that a device with no DeviceList row leaves 0, which
            ' blocks loading and saving in this mode.
            _DeviceID = 0
            For jj = 0 To frmMain.DataGridView1.Rows.Count - 1 Step 1
                ' Only the first device row with this address is used, because of the Exit For
                ' below. If that device's type reports no keys, the search stops and
                ' DataGridView1, and so DataGridView3, stays empty.
                If Address = Val(frmMain.DataGridView1.Rows(jj).Cells(1).Value) Then
                    DeviceName = ""
                    frmMain.DeviceNumberToDeviceTypeName(Val(frmMain.DataGridView1.Rows(jj).Cells(2).Value), DeviceName, KeyNumber, Sum)  '将设备号转换为中文名称
                    If KeyNumber <= 0 Then
                        Exit For
                    End If
                    DeviceName = frmMain.DataGridView1.Rows(jj).Cells(3).Value.ToString   '读取设备名称
                    Address2 = frmMain.DataGridView1.Rows(jj).Cells(1).Value  '读取设备地址

                    Dim SearchField As String   '查询的字段
                    Dim DeviceID As Long        '设备ID

                    ' If no DeviceList row has this address, _DeviceID stays 0.
                    frmMain.sqlConnection.Open()  '打开数据库连接
                    ' The address is joined into the SQL text, and the first DeviceList row
                    ' returned supplies the ID.
                    SearchField = "select * from DeviceList where 设备地址 = " & Address2
                    frmMain.SqlCommand = New OleDb.OleDbCommand(SearchField, frmMain.sqlConnection)
                    frmMain.DataReader = frmMain.SqlCommand.ExecuteReader

                    If frmMain.DataReader.Read Then
                        DeviceID = frmMain.DataReader.Item(0)
                        _DeviceID = DeviceID
                    End If
                    frmMain.sqlConnection.Close()  '关闭数据库连接

                    ' Builds the same row layout as the all-devices branch, for the chosen device
                    ' only.
                    For ii = 1 To KeyNumber Step 1   '循环键值
                        DataGridView1.Rows.Add()   '增加条目
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows.Count   '序号
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1).Value = Address2  '设备配置
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(2).Value = DeviceName  '设备名称
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(3).Value = ii   '按键号
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(4).Value = "按键" & ii    '按键名称
                        DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(5).Value = "空"   '按键功能
                    Next
                    Exit For
                End If
            Next
        End If


        ' Rebuilds the working table DataGridView3 with one row per DataGridView1 row. Each row
        ' copies the address, key number, key name and function and sets area and scene to 0.
        ' ReadDataLoadToTab and Button1_Click later find keys in it by address and key number.
        Dim i As Short
        DataGridView3.Rows.Clear()
        For i = 0 To DataGridView1.Rows.Count - 1 Step 1      '选择后的，显示场景

            DataGridView3.Rows.Add()   '增加条目
            DataGridView3.Rows(DataGridView3.Rows.Count - 1).Cells(0).Value = DataGridView1.Rows(i).Cells(1).Value   '设备地址
            DataGridView3.Rows(DataGridView3.Rows.Count - 1).Cells(1).Value = DataGridView1.Rows(i).Cells(3).Value   '按键号
            DataGridView3.Rows(DataGridView3.Rows.Count - 1).Cells(2).Value = DataGridView1.Rows(i).Cells(4).Value   '按键名称
            DataGridView3.Rows(DataGridView3.Rows.Count - 1).Cells(3).Value = DataGridView1.Rows(i).Cells(5).Value   '按键功能
            DataGridView3.Rows(DataGridView3.Rows.Count - 1).Cells(4).Value = 0   '区域号
            DataGridView3.Rows(DataGridView3.Rows.Count - 1).Cells(5).Value = 0   '场景号
            DataGridView3.Rows(DataGridView3.Rows.Count - 1).Cells(6).Value = ""   '场景名称

        Next
    End Sub

    '导入按键的功能
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Applies the current key's function to DataGridView3, first collapsing the key's rows to
        ' its first one in every branch. If the function, after FrmEditFunTab.SearchFun, is a name
        ' GetAttrType lists, the ticked scenes are bound: several ticks give one row per scene,
        ' one tick overwrites the single row, and no tick resets it to "空". Any other function is
        ' stored on a single row with area and scene 0.
        Dim i As Short
        If GetAttrType(FrmEditFunTab.SearchFun(DataGridView1.CurrentRow.Cells(5).Value.ToString)) <> 255 Then
            Dim Count As Short
            Dim Area(), Scene() As Short
            Dim SceneName() As String
            ' Area, Scene and SceneName are sized to the whole scene list, but only entries 0 to
            ' Count-1 are filled, with ticked rows in grid order.
            If DataGridView2.Rows.Count > 0 Then   '统计选中的个数
                ReDim Area(DataGridView2.Rows.Count - 1)
                ReDim Scene(DataGridView2.Rows.Count - 1)
                ReDim SceneName(DataGridView2.Rows.Count - 1)
                Count = 0
                For i = 0 To DataGridView2.Rows.Count - 1 Step 1
                    If DataGridView2.Rows(i).Cells(0).Value = True Then   '存储选中的值
                        Area(Count) = DataGridView2.Rows(i).Cells(1).Value
                        Scene(Count) = DataGridView2.Rows(i).Cells(2).Value
                        SceneName(Count) = DataGridView2.Rows(i).Cells(3).Value.ToString
                        Count = Count + 1
                    End If
                Next
                If Count > 1 Then '选中多个场景
                    If DataGridView3.Rows.Count > 0 Then
                        Dim DeleteNum() As Short
                        ReDim DeleteNum(DataGridView3.Rows.Count - 1)
                        Dim DeleteCount As Short     '删除个数计数
                        DeleteCount = 0
                        ' Collects the indices of all DataGridView3 rows of the current key, in
                        ' ascending order.
                        For i = 0 To DataGridView3.Rows.Count - 1 Step 1
                            If DataGridView3.Rows(i).Cells(0).Value = DataGridView1.CurrentRow.Cells(1).Value And DataGridView3.Rows(i).Cells(1).Value = DataGridView1.CurrentRow.Cells(3).Value Then
                                DeleteNum(DeleteCount) = i             '记录需要删除的数量
                                DeleteCount = DeleteCount + 1
                            End If
                        Next

                        If DeleteCount >= 1 Then    '表中有数据存在
                            '且存在相同的数据

                            DataGridView3.Rows(DeleteNum(0)).Cells(3).Value = "空"
                            ' The key's first row is kept and blanked; when DeleteCount is 1, the
                            ' removal loop below does nothing.
                            DataGridView3.Rows(DeleteNum(0)).Cells(4).Value = 0   '区域号
                            DataGridView3.Rows(DeleteNum(0)).Cells(5).Value = 0   '场景号
                            DataGridView3.Rows(DeleteNum(0)).Cells(6).Value = ""   '场景名称

                            ' Removes from the highest recorded index down to DeleteNum(1), so
                            ' each RemoveAt leaves the lower indices valid. For key rows 5, 6 and
                            ' 7, row 7 goes, then row 6, and row 5 remains.
                            For i = 1 To (DeleteCount - 1) Step 1
                                DataGridView3.Rows.RemoveAt(DeleteNum(DeleteCount - i))
                            Next
                        End If

                    End If

                    '表中没有相同的数据
                    Dim RepeatCount As Short = 0   '重复功能计数
                    ' For each ticked scene, only the key's first row is examined. If it already
                    ' holds this function, area and scene, the scene counts as a repeat; a "空" row
                    ' is filled with the scene; otherwise a new row is inserted directly after
                    ' that first row. Since each later scene is inserted at the same place, ticks
                    ' A, B and C end up as rows A, C, B.
                    For Eventi As Short = 0 To (Count - 1) Step 1
                        For EventiCount As Short = 0 To DataGridView3.Rows.Count - 1 Step 1
                            If DataGridView3.Rows(EventiCount).Cells(0).Value = DataGridView1.CurrentRow.Cells(1).Value And DataGridView3.Rows(EventiCount).Cells(1).Value = DataGridView1.CurrentRow.Cells(3).Value Then
                                If DataGridView3.Rows(EventiCount).Cells(3).Value = DataGridView1.CurrentRow.Cells(5).Value And Val(DataGridView3.Rows(EventiCount).Cells(4).Value) = Area(Eventi) And Val(DataGridView3.Rows(EventiCount).Cells(5).Value) = Scene(Eventi) Then
                                    RepeatCount = RepeatCount + 1   '存在重复的功能
                                    Exit For
                                Else
                                    If DataGridView3.Rows(EventiCount).Cells(3).Value = "空" Then
                                        DataGridView3.Rows(EventiCount).Cells(3).Value = DataGridView1.CurrentRow.Cells(5).Value
                                        DataGridView3.Rows(EventiCount).Cells(4).Value = Area(Eventi)
                                        DataGridView3.Rows(EventiCount).Cells(5).Value = Scene(Eventi)
                                        DataGridView3.Rows(EventiCount).Cells(6).Value = SceneName(Eventi)
                                    Else
                                        DataGridView3.Rows.Insert(EventiCount + 1)
                                        DataGridView3.Rows(EventiCount + 1).Cells(0).Value = DataGridView1.CurrentRow.Cells(1).Value
                                        DataGridView3.Rows(EventiCount + 1).Cells(1).Value = DataGridView1.CurrentRow.Cells(3).Value
                                        DataGridView3.Rows(EventiCount + 1).Cells(2).Value = DataGridView1.CurrentRow.Cells(4).Value
                                        DataGridView3.Rows(EventiCount + 1).Cells(3).Value = DataGridView1.CurrentRow.Cells(5).Value
                                        DataGridView3.Rows(EventiCount + 1).Cells(4).Value = Area(Eventi)
                                        DataGridView3.Rows(EventiCount + 1).Cells(5).Value = Scene(Eventi)
                                        DataGridView3.Rows(EventiCount + 1).Cells(6).Value = SceneName(Eventi)
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    Next
                    ' The notice appears only when every ticked scene was a repeat; partial
                    ' repeats pass without a message.
                    If RepeatCount = Count Then
                        MsgBox("功能重复！", vbInformation, "提示！")
                    End If
                ElseIf Count = 1 Then '选中一个场景
                    If DataGridView3.Rows.Count > 0 Then
                        Dim DeleteNum() As Short
                        ReDim DeleteNum(DataGridView3.Rows.Count - 1)
                        Dim DeleteCount As Short     '删除个数计数
                        DeleteCount = 0
                        For i = 0 To DataGridView3.Rows.Count - 1 Step 1
                            If DataGridView3.Rows(i).Cells(0).Value = DataGridView1.CurrentRow.Cells(1).Value And DataGridView3.Rows(i).Cells(1).Value = DataGridView1.CurrentRow.Cells(3).Value Then
                                DeleteNum(DeleteCount) = i             '记录需要删除的数量
                                DeleteCount = DeleteCount + 1
                            End If
                        Next

                        ' Unlike the several-ticks branch, a key with a single row keeps its
                        ' current values here, so the check below can spot a binding that would
                        ' not change.
                        If DeleteCount > 1 Then
                            DataGridView3.Rows(DeleteNum(0)).Cells(3).Value = "空"
                            DataGridView3.Rows(DeleteNum(0)).Cells(4).Value = 0   '区域号
                            DataGridView3.Rows(DeleteNum(0)).Cells(5).Value = 0   '场景号
                            DataGridView3.Rows(DeleteNum(0)).Cells(6).Value = ""   '场景名称

                            For i = 1 To (DeleteCount - 1) Step 1
                                DataGridView3.Rows.RemoveAt(DeleteNum(DeleteCount - i))
                            Next
                        End If
                    End If

                    For i = 0 To DataGridView3.Rows.Count - 1 Step 1
                        If DataGridView3.Rows(i).Cells(0).Value = DataGridView1.CurrentRow.Cells(1).Value And DataGridView3.Rows(i).Cells(1).Value = DataGridView1.CurrentRow.Cells(3).Value Then
                            ' The same function, area and scene as already stored would change
                            ' nothing, so the user is told and the row stays as it is.
                            If DataGridView3.Rows(i).Cells(3).Value = DataGridView1.CurrentRow.Cells(5).Value And Val(DataGridView3.Rows(i).Cells(4).Value) = Area(0) And Val(DataGridView3.Rows(i).Cells(5).Value) = Scene(0) Then
                                MsgBox("功能重复！", vbInformation, "提示！")
                                Exit Sub
                            End If
                            ' Only the key's first row is ever reached, since both paths leave the
                            ' method.
                            DataGridView3.Rows(i).Cells(3).Value = DataGridView1.CurrentRow.Cells(5).Value
                            DataGridView3.Rows(i).Cells(4).Value = Area(0)
                            DataGridView3.Rows(i).Cells(5).Value = Scene(0)
                            DataGridView3.Rows(i).Cells(6).Value = SceneName(0)
                            Exit Sub
                        End If
                    Next
                Else '未选中场景
                    If DataGridView3.Rows.Count > 0 Then
                        Dim DeleteNum() As Short
                        ReDim DeleteNum(DataGridView3.Rows.Count - 1)
                        Dim DeleteCount As Short     '删除个数计数
                        DeleteCount = 0
                        For i = 0 To DataGridView3.Rows.Count - 1 Step 1
                            If DataGridView3.Rows(i).Cells(0).Value = DataGridView1.CurrentRow.Cells(1).Value And DataGridView3.Rows(i).Cells(1).Value = DataGridView1.CurrentRow.Cells(3).Value Then
                                DeleteNum(DeleteCount) = i             '记录需要删除的数量
                                DeleteCount = DeleteCount + 1
                            End If
                        Next

                        ' With no scene ticked, the key ends with a single blank row, whether it
                        ' had one row or several.
                        If DeleteCount > 1 Then
                            DataGridView3.Rows(DeleteNum(0)).Cells(3).Value = "空"
                            DataGridView3.Rows(DeleteNum(0)).Cells(4).Value = 0   '区域号
                            DataGridView3.Rows(DeleteNum(0)).Cells(5).Value = 0   '场景号
                            DataGridView3.Rows(DeleteNum(0)).Cells(6).Value = ""   '场景名称

                            For i = 1 To (DeleteCount - 1) Step 1
                                DataGridView3.Rows.RemoveAt(DeleteNum(DeleteCount - i))
                            Next
                        ElseIf DeleteCount = 1 Then
                            DataGridView3.Rows(DeleteNum(0)).Cells(3).Value = "空"
                            DataGridView3.Rows(DeleteNum(0)).Cells(4).Value = 0   '区域号
                            DataGridView3.Rows(DeleteNum(0)).Cells(5).Value = 0   '场景号
                            DataGridView3.Rows(DeleteNum(0)).Cells(6).Value = ""   '场景名称
                        End If
                    End If
                End If
            End If
        Else
            '相同的按键只能存在一个功能,查询是否有相同按键
            If DataGridView3.Rows.Count > 0 Then
                Dim DeleteNum() As Short
                ReDim DeleteNum(DataGridView3.Rows.Count - 1)
                Dim DeleteCount As Short     '删除个数计数
                DeleteCount = 0
                For i = 0 To DataGridView3.Rows.Count - 1 Step 1
                    If DataGridView3.Rows(i).Cells(0).Value = DataGridView1.CurrentRow.Cells(1).Value And DataGridView3.Rows(i).Cells(1).Value = DataGridView1.CurrentRow.Cells(3).Value Then
                        DeleteNum(DeleteCount) = i             '记录需要删除的数量
                        DeleteCount = DeleteCount + 1
                    End If
                Next

                If DeleteCount > 1 Then
                    DataGridView3.Rows(DeleteNum(0)).Cells(3).Value = "空"
                    DataGridView3.Rows(DeleteNum(0)).Cells(4).Value = 0   '区域号
                    DataGridView3.Rows(DeleteNum(0)).Cells(5).Value = 0   '场景号
                    DataGridView3.Rows(DeleteNum(0)).Cells(6).Value = ""   '场景名称

                    For i = 1 To (DeleteCount - 1) Step 1
                        DataGridView3.Rows.RemoveAt(DeleteNum(DeleteCount - i))
                    Next
                End If
            End If

            ' For a function that takes no scene, only the function is compared for a repeat, and
            ' area and scene are forced to 0.
            For i = 0 To DataGridView3.Rows.Count - 1 Step 1
                If DataGridView3.Rows(i).Cells(0).Value = DataGridView1.CurrentRow.Cells(1).Value And DataGridView3.Rows(i).Cells(1).Value = DataGridView1.CurrentRow.Cells(3).Value Then
                    If DataGridView3.Rows(i).Cells(3).Value = DataGridView1.CurrentRow.Cells(5).Value Then
                        MsgBox("功能重复！", vbInformation, "提示！")
                        Exit Sub
                    End If
                    DataGridView3.Rows(i).Cells(3).Value = DataGridView1.CurrentRow.Cells(5).Value
                    DataGridView3.Rows(i).Cells(4).Value = 0   '区域号
                    DataGridView3.Rows(i).Cells(5).Value = 0   '场景号
                    DataGridView3.Rows(i).Cells(6).Value = ""   '场景名称
                    Exit Sub
                End If
            Next
        End If
    End Sub

    '按键的功能
    Private Sub ButtonDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDel.Click
        ' Removes every DataGridView3 row of the current key as soon as any scene in DataGridView2
        ' is unticked. When every scene is ticked, or the list is empty, nothing is removed. This
        ' can leave the key with no row at all, so saving writes nothing for it.
        Dim i As Short
        If DataGridView3.Rows.Count > 0 Then
            Dim DeleteNum() As Short
            Dim DeleteCount As Short     '删除个数计数
            ReDim DeleteNum(DataGridView3.Rows.Count - 1)
            DeleteCount = 0
            If DataGridView2.Rows.Count > 0 Then
                '循环选中的区域
                For i = 0 To DataGridView2.Rows.Count - 1 Step 1
                    If DataGridView2.Rows(i).Cells(0).Value = False Then
                        '循环表中数据，查找数据的位置
                        For j As Short = 0 To DataGridView3.Rows.Count - 1 Step 1
                            If DataGridView3.Rows(j).Cells(0).Value = DataGridView1.CurrentRow.Cells(1).Value And DataGridView3.Rows(j).Cells(1).Value = DataGridView1.CurrentRow.Cells(3).Value Then
                                DeleteNum(DeleteCount) = j             '记录需要删除的数量
                                DeleteCount = DeleteCount + 1
                            End If
                        Next
                        ' The key's rows are listed once, however many scenes are unticked.
                        Exit For
                    End If
                Next
            End If

            '删除需要删除的条目
            If DeleteCount > 0 Then
                For i = 0 To (DeleteCount - 1) Step 1
                    ' The indices were gathered in ascending order, so removing from the last one
                    ' down keeps the remaining indices valid.
                    DataGridView3.Rows.RemoveAt(DeleteNum(DeleteCount - i - 1))
                Next

            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps at most one ticked scene per area: every scene in the current row's area is unticked,
    ''' then the current row is ticked. With area 2 scenes 1 and 3 ticked, a click on area 2 scene 5
    ''' leaves only scene 5 ticked there, and other areas keep their ticks. A click never leaves the
    ''' clicked row unticked.
    ''' </summary>
    Private Sub DataGridView2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellContentClick
        Dim Area As Short = Val(DataGridView2.CurrentRow.Cells(1).Value)   '读取选中的区域
        For i As Short = 0 To DataGridView2.Rows.Count - 1 Step 1
            If Area = Val(DataGridView2.Rows(i).Cells(1).Value) Then
                DataGridView2.Rows(i).Cells(0).Value = False
            End If
        Next
        DataGridView2.CurrentRow.Cells(0).Value = True
    End Sub

    ''' <summary>
    ''' Maps a function name to its code, returning 255 for any name not listed, including "空", "全开"
    ''' and light names; callers test "&lt;&gt; 255" to decide whether scenes can be bound. The
    ''' match is exact, so surrounding spaces also give 255. With no return type declared, the Short
    ''' comes back as an Object.
    ''' </summary>
    Function GetAttrType(ByVal str As String)   '获取对应属性类型的值

        Dim Result As Short = 255
        Select Case str
            Case "触发场景"
                Result = 0
            Case "关闭场景"
                Result = 1
            Case "开关场景"
                Result = 2
            Case "调亮场景"
                Result = 3
            Case "调暗场景"
                Result = 4
            Case "触发开关场景"
                Result = 35
            Case "窗帘1开"
                Result = 43
            Case "窗帘1关"
                Result = 44
            Case "窗帘2开"
                Result = 45
            Case "窗帘2关"
                Result = 46
            Case "窗帘3开"
                Result = 47
            Case "窗帘3关"
                Result = 48
            Case "窗帘4开"
                Result = 239
            Case "窗帘4关"
                Result = 240
            Case "窗帘5开"
                Result = 241
            Case "窗帘5关"
                Result = 242
            Case "窗帘6开"
                Result = 243
            Case "窗帘6关"
                Result = 244
            Case "窗帘7开"
                Result = 245
            Case "窗帘7关"
                Result = 246
            Case "窗帘8开"
                Result = 247
            Case "窗帘8关"
                Result = 248
            Case "窗帘9开"
                Result = 249
            Case "窗帘9关"
                Result = 250
            Case "窗帘10开"
                Result = 251
            Case "窗帘10关"
                Result = 252
            Case "总关"
                Result = 253
        End Select

        Return Result
    End Function

    ''' <summary>
    ''' Uses the same names and codes as GetAttrType, plus "空" (255), "全开", "全关" and "全开/全关" (10 to
    ''' 12), plus names of the form "灯" followed by a number. The starting value 300 marks "not
    ''' matched yet" and lies above every code assigned here.
    ''' </summary>
    Function GetAttrVal(ByVal str As String)     '获取属性对应的值
        Dim Result As Short = 300
        Dim str1 As String
        Dim num As Short
        Select Case str
            Case "空"
                Result = 255
            Case "触发场景"
                Result = 0
            Case "关闭场景"
                Result = 1
            Case "开关场景"
                Result = 2
            Case "调亮场景"
                Result = 3
            Case "调暗场景"
                Result = 4
            Case "全开"
                Result = 10
            Case "全关"
                Result = 11
            Case "全开/全关"
                Result = 12
            Case "触发开关场景"
                Result = 35
            Case "窗帘1开"
                Result = 43
            Case "窗帘1关"
                Result = 44
            Case "窗帘2开"
                Result = 45
            Case "窗帘2关"
                Result = 46
            Case "窗帘3开"
                Result = 47
            Case "窗帘3关"
                Result = 48
            Case "窗帘4开"
                Result = 239
            Case "窗帘4关"
                Result = 240
            Case "窗帘5开"
                Result = 241
            Case "窗帘5关"
                Result = 242
            Case "窗帘6开"
                Result = 243
            Case "窗帘6关"
                Result = 244
            Case "窗帘7开"
                Result = 245
            Case "窗帘7关"
                Result = 246
            Case "窗帘8开"
                Result = 247
            Case "窗帘8关"
                Result = 248
            Case "窗帘9开"
                Result = 249
            Case "窗帘9关"
                Result = 250
            Case "窗帘10开"
                Result = 251
            Case "窗帘10关"
                Result = 252
            Case "总关"
                Result = 253
        End Select
        If Result = 300 Then
            ' Fallback for lights: the first character must be "灯" and the rest, read with Val, at
            ' most 189. That gives codes 49 to 238, between the curtain 3 codes (43 to 48) and the
            ' curtain 4 code (239). "灯5" gives 54, "灯189" gives 238, "灯190" gives 255, and a bare
            ' "灯" reads as 0 and gives 49.
            str1 = Mid(Trim(str), 1, 1)  '获取名称
            num = Val(Mid(Trim(str), 2, Len(Trim(str)) - 1))
            If str1 = "灯" And num <= 189 Then
                Result = num + 49
            Else
                Result = 255
            End If
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Only clicks in the function column (5) open FrmKeyFunTab, using the default instance that
    ''' this form closes in HandleDestroyed.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.ColumnIndex = 5 Then  '选中点击的按键列
            FrmKeyFunTab.Show()
        End If
    End Sub

    ''' <summary>
    ''' The form's load calls this with Nothing for e, which is never read. The static Tab_Index
    ''' starts at &amp;HFFFF so the first call runs; after that it returns at once while the current
    ''' row index is unchanged, so clicking the same row again does not refresh the ticks even if
    ''' its function changed.
    ''' </summary>
    Private Sub DataGridView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseClick
        Static Tab_Index As Integer = &HFFFF
        If Tab_Index = DataGridView1.CurrentRow.Index Then
            Exit Sub
        End If
        Tab_Index = DataGridView1.CurrentRow.Index

        Dim i As Short
        ' The function text passes through FrmEditFunTab.SearchFun before GetAttrType, and any
        ' code other than 255 enables the scene list.
        If GetAttrType(FrmEditFunTab.SearchFun(DataGridView1.CurrentRow.Cells(5).Value.ToString)) <> 255 Then
            Dim Count As Short
            DataGridView2.Enabled = True
            DataGridView2.DefaultCellStyle.BackColor = Color.White

            For i = 0 To DataGridView2.Rows.Count - 1 Step 1   '将所有的数据置为false
                DataGridView2.Rows(i).Cells(0).Value = False
            Next


            ' Every DataGridView3 row of the current key ticks its scene, so a key bound to
            ' several scenes shows several ticks.
            For i = 0 To DataGridView3.Rows.Count - 1 Step 1   '循环判断选中的按键是否有设置有场景
                If Val(DataGridView1.CurrentRow.Cells(1).Value) = Val(DataGridView3.Rows(i).Cells(0).Value) And Val(DataGridView1.CurrentRow.Cells(3).Value) = Val(DataGridView3.Rows(i).Cells(1).Value) Then
                    For Count = 0 To DataGridView2.Rows.Count - 1 Step 1
                        If Val(DataGridView2.Rows(Count).Cells(1).Value) = Val(DataGridView3.Rows(i).Cells(4).Value) And Val(DataGridView2.Rows(Count).Cells(2).Value) = Val(DataGridView3.Rows(i).Cells(5).Value) Then
                            DataGridView2.Rows(Count).Cells(0).Value = True
                        End If
                    Next
                End If
            Next
        Else
            Dim Count As Short
            DataGridView2.Enabled = False
            DataGridView2.DefaultCellStyle.BackColor = Color.Silver

            For Count = 0 To DataGridView2.Rows.Count - 1 Step 1   '将所有的数据置为false
                DataGridView2.Rows(Count).Cells(0).Value = False
            Next

        End If
    End Sub

    ''' <summary>
    ''' Writes DataGridView3 to DeviceKeyNameFunTab, then starts the send to the device. Both
    ''' progress bars are shown and not hidden on the success path, so the check at the top refuses
    ''' another save while frmMain's bar is still visible.
    ''' </summary>
    Private Sub ToolStripButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonSave.Click
        If frmMain.ToolStripProgressBar1.Visible Then
            MsgBox("数据正在保存，请稍后！", vbInformation, "提示！")
            Exit Sub
        End If

        Dim SearchField As String   '查询的字段

        frmMain.ToolStripProgressBar1.Visible = True  '显示状态栏进度条
        ProgressBar1.Visible = True  '打开进度条

        If RadioButton2.Checked = True Then
            ' In single-device mode with no DeviceList ID, nothing is deleted or written, and both
            ' progress bars are hidden again.
            If _DeviceID = 0 Then
                frmMain.ToolStripProgressBar1.Visible = False
                ProgressBar1.Visible = False
                Exit Sub
            End If
            SearchField = "DELETE * FROM DeviceKeyNameFunTab where DeviceID = " & _DeviceID
        Else
            ' In all-devices mode the whole table is emptied before DataGridView3 is written back.
            SearchField = "DELETE * FROM DeviceKeyNameFunTab "
        End If

        frmMain.sqlConnection.Open()  '打开数据库连接
        frmMain.SqlCommand = New OleDb.OleDbCommand(SearchField, frmMain.sqlConnection)
        frmMain.SqlCommand.ExecuteNonQuery()      '删除数据表中的数据
        For i As Short = 0 To DataGridView3.Rows.Count - 1 Step 1  '表的循环
            Dim DeviceID As Long
            ' Each row's DeviceList ID is looked up by address. Rows whose address has no
            ' DeviceList entry are skipped, so the delete above removes them for good.
            SearchField = "select * from DeviceList where 设备地址 = " & Val(DataGridView3.Rows(i).Cells(0).Value)
            frmMain.SqlCommand = New OleDb.OleDbCommand(SearchField, frmMain.sqlConnection)
            frmMain.DataReader = frmMain.SqlCommand.ExecuteReader
            If frmMain.DataReader.Read Then
                DeviceID = frmMain.DataReader.Item(0)

                ' Numeric fields are joined into the text after Val, while key name and function
                ' are passed as parameters. OleDb binds the two "?" markers by position, so the
                ' AddWithValue calls must stay in this order; their names are not matched.
                SearchField = "INSERT INTO DeviceKeyNameFunTab (DeviceID,设备地址,按键号,按键名称,按键功能,区域号,场景号) " & _
                        "values (" & DeviceID & "," & _
                       Val(DataGridView3.Rows(i).Cells(0).Value) & "," & _
                    Val(DataGridView3.Rows(i).Cells(1).Value) & ",?,?," & _
                    Val(DataGridView3.Rows(i).Cells(4).Value) & "," & _
                    Val(DataGridView3.Rows(i).Cells(5).Value) & ")"

                frmMain.SqlCommand = New OleDb.OleDbCommand(SearchField, frmMain.sqlConnection)
                frmMain.SqlCommand.Parameters.AddWithValue("@KeyName", DataGridView3.Rows(i).Cells(2).Value.ToString)
                frmMain.SqlCommand.Parameters.AddWithValue("@KeyFun", DataGridView3.Rows(i).Cells(3).Value.ToString)
                frmMain.SqlCommand.ExecuteNonQuery()      '提交插入到数据表
            End If
        Next
        frmMain.sqlConnection.Close()  '关闭数据库连接

        ' After the database write, the send type is set to frmMain.KEYcfg, frmMain.TimerCFG is
        ' enabled, and bytes 3 and 4 of SerialPortSendBuffer are set to 0 and KEYcfg.
        SerialPortSendDataType = frmMain.KEYcfg
        '启动发送定时器
        frmMain.TimerCFG.Enabled = True
        SerialPortSendBuffer(3) = &H0
        SerialPortSendBuffer(4) = frmMain.KEYcfg

    End Sub

    '将保存的数据读取到表格中
    Private Sub ReadDataLoadToTab()
        ' Overlays stored rows from DeviceKeyNameFunTab onto DataGridView3, which
        ' LoadDeviceInputSetTable must have rebuilt just before. It then copies each key's first
        ' name and function into DataGridView1. The record fields used are 2 address, 3 key
        ' number, 4 key name, 5 function, 6 area and 7 scene.
        Dim SearchField As String   '查询的字段
        ' Address1 and KeyNumber1 hold the key of the last record placed. Starting both at &HFF
        ' means the first record takes the fill path unless its address and key number are both
        ' 255.
        Dim Address1 As Short = &HFF      '设备地址
        Dim KeyNumber1 As Short = &HFF    '按键号
        If RadioButton2.Checked = True Then
            If _DeviceID = 0 Then
                Exit Sub
            End If
            SearchField = "select * FROM DeviceKeyNameFunTab where DeviceID = " & _DeviceID
        Else
            ' No Order by is given, so one key's records are treated as a group only when the
            ' reader returns them one after another; a later, separated record for that key
            ' overwrites the key's first row.
            SearchField = "select * FROM DeviceKeyNameFunTab "
        End If

        frmMain.sqlConnection.Open()  '打开数据库连接
        frmMain.SqlCommand = New OleDb.OleDbCommand(SearchField, frmMain.sqlConnection)
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader
        While frmMain.DataReader.Read
            For i As Short = 0 To DataGridView3.Rows.Count - 1 Step 1   '循环遍历表，查找这个值
                ' A record for the same key as the previous one is added as a new row directly
                ' below the key's first DataGridView3 row, so with three or more records the added
                ' rows come out in reverse order.
                If frmMain.DataReader.Item(2) = Address1 And frmMain.DataReader.Item(3) = KeyNumber1 Then   '同一按键的下一个功能
                    If Not CBool(frmMain.DataReader.Item(2) = DataGridView3.Rows(i).Cells(0).Value And frmMain.DataReader.Item(3) = DataGridView3.Rows(i).Cells(1).Value) Then
                        Continue For
                    End If
                    Address1 = frmMain.DataReader.Item(2)           '设备地址
                    KeyNumber1 = frmMain.DataReader.Item(3)    '按键号

                    DataGridView3.Rows.Insert(i + 1) '往表中插入一个行
                    DataGridView3.Rows(i + 1).Cells(0).Value = frmMain.DataReader.Item(2)
                    DataGridView3.Rows(i + 1).Cells(1).Value = frmMain.DataReader.Item(3)
                    DataGridView3.Rows(i + 1).Cells(2).Value = frmMain.DataReader.Item(4)
                    DataGridView3.Rows(i + 1).Cells(3).Value = frmMain.DataReader.Item(5)

                    DataGridView3.Rows(i + 1).Cells(4).Value = frmMain.DataReader.Item(6)
                    DataGridView3.Rows(i + 1).Cells(5).Value = frmMain.DataReader.Item(7)
                    i = i + 1
                    For j As Short = 0 To DataGridView2.Rows.Count - 1 Step 1
                        If Val(DataGridView3.Rows(i).Cells(4).Value) = Val(DataGridView2.Rows(j).Cells(1).Value) And Val(DataGridView3.Rows(i).Cells(5).Value) = Val(DataGridView2.Rows(j).Cells(2).Value) Then
                            DataGridView3.Rows(i).Cells(6).Value = DataGridView2.Rows(j).Cells(3).Value.ToString   '场景名称
                        End If
                    Next

                    Exit For
                End If

                ' A record for a new key overwrites that key's first row. If the scene list has a
                ' matching area and scene, the scene name is set and the loop moves to the next
                ' record; otherwise the scene name stays unchanged. Records whose key has no row
                ' are ignored.
                If frmMain.DataReader.Item(2) = DataGridView3.Rows(i).Cells(0).Value And frmMain.DataReader.Item(3) = DataGridView3.Rows(i).Cells(1).Value Then   '找到对应的条目
                    Address1 = frmMain.DataReader.Item(2)           '设备地址
                    KeyNumber1 = frmMain.DataReader.Item(3)    '按键号
                    DataGridView3.Rows(i).Cells(2).Value = frmMain.DataReader.Item(4)   '读取选中的区域
                    DataGridView3.Rows(i).Cells(3).Value = frmMain.DataReader.Item(5)
                    DataGridView3.Rows(i).Cells(4).Value = frmMain.DataReader.Item(6)
                    DataGridView3.Rows(i).Cells(5).Value = frmMain.DataReader.Item(7)
                    For j As Short = 0 To DataGridView2.Rows.Count - 1 Step 1
                        If Val(DataGridView3.Rows(i).Cells(4).Value) = Val(DataGridView2.Rows(j).Cells(1).Value) And Val(DataGridView3.Rows(i).Cells(5).Value) = Val(DataGridView2.Rows(j).Cells(2).Value) Then
                            DataGridView3.Rows(i).Cells(6).Value = DataGridView2.Rows(j).Cells(3).Value.ToString   '场景名称
                            Continue While
                        End If
                    Next
                    Exit For
                End If
            Next
        End While
        frmMain.sqlConnection.Close()  '关闭数据库连接

        ' Each key row in DataGridView1 takes its key name and function from the first
        ' DataGridView3 row of that key, so a key with several scene rows shows the first row's
        ' values.
        For i As Short = 0 To DataGridView1.Rows.Count - 1 Step 1
            For j As Short = 0 To DataGridView3.Rows.Count - 1 Step 1
                If Val(DataGridView1.Rows(i).Cells(1).Value) = Val(DataGridView3.Rows(j).Cells(0).Value) And Val(DataGridView1.Rows(i).Cells(3).Value) = Val(DataGridView3.Rows(j).Cells(1).Value) Then
                    DataGridView1.Rows(i).Cells(4).Value = DataGridView3.Rows(j).Cells(2).Value.ToString
                    DataGridView1.Rows(i).Cells(5).Value = DataGridView3.Rows(j).Cells(3).Value.ToString
                    Exit For
                End If
            Next
        Next

    End Sub

    '清除所有选中的条目
    Private Sub ToolStripButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonClear.Click
        '设置选中的状态
        Dim i, j As Short
        ' Blanks the function, area, scene and scene name of every selected row in DataGridView3;
        ' no row is removed by this loop.
        For i = 0 To DataGridView3.SelectedRows.Count - 1 Step 1
            DataGridView3.SelectedRows(i).Cells(3).Value = "空"
            DataGridView3.SelectedRows(i).Cells(4).Value = 0   '区域号
            DataGridView3.SelectedRows(i).Cells(5).Value = 0   '场景号
            DataGridView3.SelectedRows(i).Cells(6).Value = ""   '场景名称
        Next

        If DataGridView3.Rows.Count > 0 Then
            Dim DeleteNum() As Short
            ReDim DeleteNum(DataGridView3.Rows.Count - 1)
            Dim DeleteCount As Short     '删除个数计数

            DeleteCount = 0
            ' Walks pairs of neighbouring rows of the same key, stopping at Count - 2 because row
            ' i+1 is read, and marks a blank row for removal when its pair partner exists, so each
            ' key keeps at least one row. With key rows 4, 5 and 6 all blank, rows 4 and 5 are
            ' marked and row 6 survives.
            For i = 0 To DataGridView3.Rows.Count - 2 Step 1
                If Val(DataGridView3.Rows(i).Cells(0).Value) = Val(DataGridView3.Rows(i + 1).Cells(0).Value) And Val(DataGridView3.Rows(i).Cells(1).Value) = Val(DataGridView3.Rows(i + 1).Cells(1).Value) Then
                    If DataGridView3.Rows(i).Cells(3).Value = "空" Then

                        If DeleteCount > 0 Then
                            ' Avoids recording the same index twice, which would happen when row i
                            ' was already marked as row i+1 on the previous step.
                            If Not (DeleteNum(DeleteCount - 1) = i) Then
                                DeleteNum(DeleteCount) = i
                                DeleteCount = DeleteCount + 1
                            End If
                        Else
                            DeleteNum(DeleteCount) = i
                            DeleteCount = DeleteCount + 1
                        End If
                    ElseIf DataGridView3.Rows(i + 1).Cells(3).Value = "空" Then
                        DeleteNum(DeleteCount) = i + 1
                        DeleteCount = DeleteCount + 1
                    End If

                End If
            Next

            '删除需要删除的条目
            If DeleteCount > 0 Then
                ' The marked indices are ascending, so removing from the last one keeps the
                ' earlier ones valid.
                For j = 0 To (DeleteCount - 1) Step 1
                    DataGridView3.Rows.RemoveAt(DeleteNum(DeleteCount - j - 1))
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives Button2 the same effect as the toolbar clear button, with the same sender and
    ''' arguments.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ToolStripButtonClear_Click(sender, e)
    End Sub

End Class
