' Edits lighting scenes for each area. Clicking an area row loads that area's scenes from the
' database. Choosing a scene builds the circuit grid from the area's devices in DataGridViewDevCur
' and fills each circuit's brightness from SceneCurcuit. The save button writes scene names and
' the selected scene's brightness values back, then prepares a serial transfer. The database steps
' share sqlConnection, SqlCommand and DataReader, and each opens and closes the connection itself.
' Because of that, one must finish before another starts. ToolStripProgressBar1 being visible acts
' as a busy flag that blocks saving and scene triggering.
Imports System.Net.Sockets
Imports System.Threading

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

#Region "定义公用变量"
  ''' <summary>The scene row whose circuits DataGridViewControlCur shows; -1 for none.</summary>
  Private SceneIndexShown As Int16 = -1
#End Region

#Region "定义窗体控件"
#End Region

  ''' <summary>
  ''' Only a left click does anything. It reloads the scene list and then the circuits of the first
  ''' current scene, and only when a different area row is clicked.
  ''' </summary>
  Private Sub DataGridViewSceneArea_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewSceneArea.MouseClick
    Select Case e.Button
      Case Windows.Forms.MouseButtons.Left
        ' Static keeps the last loaded area row across calls. It starts at -1 so the first click
        ' always loads.
        Static curIndex As Int16 = -1
        Dim sceneID As Int64
        Dim AreaNo As Int16
        Dim sqlstr As String
        ' 点击同一行不用再查询画面情况
        If curIndex <> DataGridViewSceneArea.CurrentRow.Index Then
          curIndex = DataGridViewSceneArea.CurrentRow.Index

          ' 第一步 清空场景列表
          DataGridViewScene.Rows.Clear()
          ' 第二步 读取区域号查询该区域的场景
          sqlConnection.Open()
          ' Cell 0 of the area row holds the area number, and the first column of the matching
          ' Area row is taken as the area's ID.
          AreaNo = DataGridViewSceneArea.CurrentRow.Cells(0).Value
          sqlstr = "select * from Area where 区域号= " & AreaNo
          SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
          DataReader = SqlCommand.ExecuteReader
          If DataReader.Read() Then
            '读取区域ID
            sceneID = DataReader(0)

            '根据区域ID查询场景信息
            sqlstr = "select * from Scene where AreaID = " & sceneID & " Order by 场景号 ASC"
            SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
            DataReader = SqlCommand.ExecuteReader

            ' 读取该区域场景名称、示意图
            While DataReader.Read()
              ' 添加到场景列表
              DataGridViewScene.Rows.Add()
              ' Reader columns 2 and 3 go into grid cells 2 (scene number) and 3 (scene name).
              ' Save and the trigger columns read those same cells back.
              DataGridViewScene.Rows(DataGridViewScene.Rows.Count - 1).Cells(2).Value = DataReader(2)
              DataGridViewScene.Rows(DataGridViewScene.Rows.Count - 1).Cells(3).Value = DataReader(3)
            End While

          End If
          ' The connection must be closed here because DataGridViewSceneClick opens it again, and
          ' opening an already open OleDbConnection throws.
          sqlConnection.Close()

          ' 第三步，查询选中该区域的第一个场景对应的设备
          '  防止选中没有场景的空区域
          If DataGridViewScene.CurrentRow Is Nothing Then
            ' Resetting to -1 makes the next scene click load even when it lands on row 0.
            SceneIndexShown = -1
            DataGridViewControlCur.Rows.Clear()
          Else
            DataGridViewSceneClick(DataGridViewScene.CurrentRow.Index)
          End If
        End If

      Case Windows.Forms.MouseButtons.Middle
      Case Windows.Forms.MouseButtons.Right

    End Select
  End Sub

  ''' <summary>
  ''' Reloads only when the clicked row differs from SceneIndexShown. curIndex is just a local copy,
  ''' and DataGridViewSceneClick updates the field.
  ''' </summary>
  Private Sub DataGridViewScene_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewScene.MouseClick
    '根据场景刷新设备界面
    Dim curIndex As Int16 = SceneIndexShown
    ' 点击同一行不用再查询画面情况
    If curIndex <> DataGridViewScene.CurrentRow.Index Then
      curIndex = DataGridViewScene.CurrentRow.Index
      '根据场景号
      DataGridViewSceneClick(curIndex)
    End If
  End Sub

  Private Sub DataGridViewScene_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridViewScene.KeyDown
    ' The row the key was pressed on, not the row that ends up selected. The target row is
    ' loaded on every key.
    Dim CurIndex As Int16 = -1
    ' KeyDown fires before the grid moves its selection, so each branch loads the row the key is
    ' about to move to, clamped to the grid's ends.
    Select Case e.KeyCode
      Case Keys.Enter
        If CurIndex <> DataGridViewScene.CurrentRow.Index Then
          CurIndex = DataGridViewScene.CurrentRow.Index
          ' On the last row the index is pulled back one so the +1 lands on that same row. With 5
          ' rows and row 4 current, 4+1>4 gives 3, and row 4 is loaded.
          If CurIndex + 1 > DataGridViewScene.Rows.Count - 1 Then
            CurIndex = CurIndex - 1
          End If
          ' 根据场景刷新列表
          DataGridViewSceneClick(CurIndex + 1)
        End If
      Case Keys.Up
        If CurIndex <> DataGridViewScene.CurrentRow.Index Then
          CurIndex = DataGridViewScene.CurrentRow.Index
          ' On row 0 the index is set to 1 so the -1 lands on row 0 again rather than on -1.
          If CurIndex - 1 < 0 Then
            CurIndex = 1
          End If
          ' 根据场景刷新列表
          DataGridViewSceneClick(CurIndex - 1)
        End If
      Case Keys.Down
        If CurIndex <> DataGridViewScene.CurrentRow.Index Then
          CurIndex = DataGridViewScene.CurrentRow.Index
          If CurIndex + 1 > DataGridViewScene.Rows.Count - 1 Then
            CurIndex = CurIndex - 1
          End If
          ' 根据场景刷新列表
          DataGridViewSceneClick(CurIndex + 1)
        End If
    End Select
  End Sub

  ''' <summary>
  ''' Rebuilds the circuit grid for the scene at grid row index. Each device row belonging to the
  ''' current area gets a default of 不受控, and any brightness stored for that device, scene and
  ''' circuit then replaces it. It also records index in SceneIndexShown.
  ''' </summary>
  Private Sub DataGridViewSceneClick(ByVal index As Int32)
    SceneIndexShown = index
    DataGridViewControlCur.Rows.Clear()
    ' 第一步.读取选中的回路
    Dim AreaNo As Int16
    Dim DeviceAddress As Int16
    Dim Curcuit As Int16
    Dim DeviceID As Int64

    Dim InsertCount As Int16
    InsertCount = 0

    ' 先通过读取的DeviceList 添加到listcontrolcur中
    For index2 As Int16 = 0 To DataGridViewDevCur.Rows.Count - 1
      ' 如果有选中的设备在区域里，先添加进去
      If DataGridViewDevCur.Rows(index2).Cells(2).Value = DataGridViewSceneArea.CurrentRow.Cells(0).Value Then
        ' The grid was cleared above, so the row just added is at index InsertCount. Cell 0
        ' numbers the rows from 1.
        DataGridViewControlCur.Rows.Add()
        DataGridViewControlCur.Rows(InsertCount).Cells(0).Value = InsertCount + 1
        DataGridViewControlCur.Rows(InsertCount).Cells(1).Value = DataGridViewDevCur.Rows(index2).Cells(0).Value
        DataGridViewControlCur.Rows(InsertCount).Cells(2).Value = "不受控"
        DataGridViewControlCur.Rows(InsertCount).Cells(3).Value = DataGridViewDevCur.Rows(index2).Cells(1).Value
        DataGridViewControlCur.Rows(InsertCount).Cells(4).Value = DataGridViewDevCur.Rows(index2).Cells(3).Value ' 回路号列
        DataGridViewControlCur.Rows(InsertCount).Cells(5).Value = DataGridViewDevCur.Rows(index2).Cells(4).Value ' 描述列
        InsertCount += 1
      End If
    Next

    ' 第二步，读取回路信息
    '读取区域号
    AreaNo = Val(DataGridViewSceneArea.CurrentRow.Cells(0).Value)
    ' 读取区域的ID
    sqlConnection.Open()
    Dim sqlstr As String
    Dim AreaID As Int64
    ' If the Area or Scene lookup finds nothing, sceneID keeps its default 0 and the circuit
    ' queries below run with SceneID=0.
    Dim sceneID As Int64
    sqlstr = "select * from Area where 区域号 = " & AreaNo
    SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
    DataReader = SqlCommand.ExecuteReader
    If DataReader.Read() Then
      ' 读取区域ID
      AreaID = DataReader(0)
      ' 读取场景号
      Dim SceneNo As Int16
      ' index is the row passed by the caller, which for the key handler is not the current row.
      SceneNo = DataGridViewScene.Rows(index).Cells(2).Value
      '获取场景ID
      sqlstr = "select * from Scene where AreaID = " & AreaID & " AND 场景号=" & SceneNo
      SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
      DataReader = SqlCommand.ExecuteReader
      If DataReader.Read() Then
        ' 读取场景ID
        sceneID = DataReader(0)
      End If
    End If

    '查询对应场景的回路并赋值到GRIDVIEW
    For index2 As Integer = 0 To DataGridViewControlCur.Rows.Count - 1
      ' 读取设备地址
      DeviceAddress = DataGridViewControlCur.Rows(index2).Cells(1).Value
      '读取回路号
      Curcuit = DataGridViewControlCur.Rows(index2).Cells(4).Value
      ' 查询设备ID
      sqlstr = "select * from DeviceList where 设备地址 = " & DeviceAddress
      SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
      DataReader = SqlCommand.ExecuteReader
      ' Only the first DeviceList row with this address is used.
      If DataReader.Read() Then

        ' 读取设备ID
        DeviceID = DataReader(0)
        ' 根据区域信息 查询设备GridView的信息
        sqlstr = "select * from SceneCurcuit where DeviceID = " & DeviceID & " AND SceneID=" & sceneID & " AND 回路号=" & Curcuit
        SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
        DataReader = SqlCommand.ExecuteReader
        If DataReader.Read() Then
          ' 读取到则赋值
          If DataReader(4) <> "" Then
            DataGridViewControlCur.Rows(index2).Cells(2).Value = DataReader(4)
          Else
            DataGridViewControlCur.Rows(index2).Cells(2).Value = "不受控"
          End If

        Else
          ' 没读取到数据，不赋值
        End If
      End If
    Next
    sqlConnection.Close()
  End Sub

  ''' <summary>
  ''' Saves every scene name of the area and the selected scene's circuit values, then starts the
  ''' scene configuration transfer.
  ''' </summary>
  Private Sub ButtonSaveScene_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveScene.Click
    ' A visible progress bar means a save or transfer is still running, so a second one is
    ' refused.
    If ToolStripProgressBar1.Visible Then
      MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
      Exit Sub
    End If
    ToolStripProgressBar1.Visible = True
    ' 读取区域ID
    '++++++++++++++更新场景列表（中的场景名称+++++++++++++++++++++++++++++++++
    sqlConnection.Open()
    Try
      Dim AreaNo As Int16
      Dim AreaID As Int64
      AreaNo = DataGridViewSceneArea.CurrentRow.Cells(0).Value
      Dim sqlstr As String
      sqlstr = "select * from Area where 区域号 = " & AreaNo
      SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
      DataReader = SqlCommand.ExecuteReader
      If DataReader.Read Then
        AreaID = DataReader(0)
        '更新所有场景名称、场景示意图
        Dim SceneName As String
        ' Each scene name is matched by scene number and AreaID. The name is passed as a
        ' parameter, and a null cell is stored as an empty string.
        For index2 As Int16 = 0 To DataGridViewScene.Rows.Count - 1
          SceneName = DataGridViewScene.Rows(index2).Cells(3).Value
          sqlstr = "Update Scene Set 场景名称= ? WHERE 场景号 = " & Val(DataGridViewScene.Rows(index2).Cells(2).Value) & " And AreaID=" & AreaID
          SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
          SqlCommand.Parameters.AddWithValue("?", If(SceneName, ""))
          SqlCommand.ExecuteNonQuery()
        Next
      End If
      '查询场景ID
      Dim SceneNo As Int16
      ' SceneNo stays 0 when the area has no current scene row, and SceneID stays 0 if no Scene
      ' row matches.
      Dim SceneID As Int64
      ' Circuit brightness is saved only for the selected scene. Scene names are saved for every row
      ' above.
      ' An area without scenes has no current scene row, and its circuit grid is empty.
      If DataGridViewScene.CurrentRow IsNot Nothing Then SceneNo = DataGridViewScene.CurrentRow.Cells(2).Value
      sqlstr = "select * from Scene where AreaID = " & AreaID & " AND 场景号=" & SceneNo
      SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
      DataReader = SqlCommand.ExecuteReader
      If DataReader.Read() Then
        ' 读取场景ID
        SceneID = DataReader(0)
      End If

      Dim DeviceAddress As Int16
      Dim DeviceCurcuit As Int16
      Dim DeviceID As Int64
      Dim SliderLum As String
      For index2 As Integer = 0 To DataGridViewControlCur.Rows.Count - 1
        ' 读取设备地址
        DeviceAddress = DataGridViewControlCur.Rows(index2).Cells(1).Value
        '读取回路号
        DeviceCurcuit = DataGridViewControlCur.Rows(index2).Cells(4).Value
        ' 查询设备ID
        sqlstr = "select * from DeviceList where 设备地址 = " & DeviceAddress
        SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
        DataReader = SqlCommand.ExecuteReader
        If DataReader.Read() Then
          ' 读取设备ID
          DeviceID = DataReader(0)
          ' 根据区域信息跟场景号 查询场景回路GridView的信息
          sqlstr = "select * from SceneCurcuit where DeviceID = " & DeviceID & " AND SceneID=" & SceneID & " AND 回路号=" & DeviceCurcuit
          SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
          DataReader = SqlCommand.ExecuteReader
          ' Cell 2 holds 不受控, a number as text, or a value loaded from the database, and it is
          ' stored as text in every case.
          SliderLum = DataGridViewControlCur.Rows(index2).Cells(2).Value.ToString
          ' An existing row is updated in place, so repeated saves don't insert a second row for
          ' the same device, scene and circuit.
          If DataReader.Read() Then
            ' 读取到则更新数据
            sqlstr = "Update SceneCurcuit Set 亮度值= ? WHERE DeviceID = " & DeviceID & " AND SceneID=" & SceneID & " AND 回路号=" & DeviceCurcuit
            SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
            SqlCommand.Parameters.AddWithValue("?", SliderLum)
            SqlCommand.ExecuteNonQuery()

          Else
            '添加数据
            sqlstr = "INSERT INTO SceneCurcuit (DeviceID,SceneID,回路号,亮度值) values (" & DeviceID & "," & SceneID & "," & DeviceCurcuit & ",?)"
            SqlCommand = New System.Data.OleDb.OleDbCommand(sqlstr, sqlConnection)
            SqlCommand.Parameters.AddWithValue("?", SliderLum)
            SqlCommand.ExecuteNonQuery()
          End If
        End If
      Next

    Finally
      ' Finally closes the connection even when a query throws, so later handlers can open it
      ' again.
      sqlConnection.Close()
    End Try

    If DataGridViewControlCur.Rows.Count > 0 Then
      ' The 128 limit is checked only after the database write, so a larger scene is still stored
      ' but not sent.
      If DataGridViewControlCur.Rows.Count > 128 Then
        ToolStripProgressBar1.Visible = False
        MsgBox("最多支持128个回路！", MsgBoxStyle.Information, "提示！")
      Else
        '触发传输
        SerialPortSendDataType = SCENEcfg
        ' Only the send type, bytes 3 and 4 and the timer are set here. The progress bar stays
        ' visible at 30, so saves and triggers remain blocked while it shows.
        TimerCFG.Enabled = True
        SerialPortSendBuffer(3) = &H0
        SerialPortSendBuffer(4) = SCENEcfg
        ToolStripProgressBar1.Value = 30
        '保存到数据库成功
      End If
    Else
      MsgBox("没有添加数据！", MsgBoxStyle.Information, "提示！")
      ToolStripProgressBar1.Visible = False
    End If

  End Sub

  ''' <summary>
  ''' Columns 0 and 1 send the same seven bytes (3 to 9) for the current area and scene rows. The
  ''' only difference is byte 7, which is 0 or 1. Both are refused while a save is running.
  ''' </summary>
  Private Sub DataGridViewScene_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewScene.CellContentClick
    If e.ColumnIndex = 0 Then
      If ToolStripProgressBar1.Visible Then
        MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
        Exit Sub
      End If
      SerialPortSendBuffer(3) = &H0
      SerialPortSendBuffer(4) = &H12
      SerialPortSendBuffer(5) = &H80
      SerialPortSendBuffer(6) = &H80
      SerialPortSendBuffer(7) = &H0
      ' Area and scene numbers are 1-based in the grids but sent 0-based. For example, area 3 and
      ' scene 2 become bytes 2 and 1.
      SerialPortSendBuffer(8) = Val(DataGridViewSceneArea.CurrentRow.Cells(0).Value) - 1
      SerialPortSendBuffer(9) = Val(DataGridViewScene.CurrentRow.Cells(2).Value) - 1
      Data_Send(10)
    ElseIf e.ColumnIndex = 1 Then
      If ToolStripProgressBar1.Visible Then
        MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
        Exit Sub
      End If
      SerialPortSendBuffer(3) = &H0
      SerialPortSendBuffer(4) = &H12
      SerialPortSendBuffer(5) = &H80
      SerialPortSendBuffer(6) = &H80
      SerialPortSendBuffer(7) = &H1
      SerialPortSendBuffer(8) = Val(DataGridViewSceneArea.CurrentRow.Cells(0).Value) - 1
      SerialPortSendBuffer(9) = Val(DataGridViewScene.CurrentRow.Cells(2).Value) - 1
      Data_Send(10)
    End If
  End Sub


  ''' <summary>
  ''' A right click opens the brightness menu at the cursor, since MousePosition is in screen
  ''' coordinates, as Show expects. Left and middle clicks do nothing.
  ''' </summary>
  Private Sub DataGridViewControlCur_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridViewControlCur.MouseClick
    Select Case e.Button
      Case Windows.Forms.MouseButtons.Left
      Case Windows.Forms.MouseButtons.Middle
      Case Windows.Forms.MouseButtons.Right
        ContextMenuStripSetLum.Show(MousePosition.X, MousePosition.Y)
    End Select
  End Sub
  ''' <summary>
  ''' This menu item and the ones and buttons below only change cell 2 of the selected rows. The
  ''' values reach the database only when ButtonSaveScene is clicked.
  ''' </summary>
  Private Sub 不受控ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 不受控ToolStripMenuItem.Click
    For index2 As Int16 = 0 To DataGridViewControlCur.SelectedRows.Count - 1
      DataGridViewControlCur.SelectedRows(index2).Cells(2).Value = "不受控"
    Next
  End Sub

  ''' <summary>
  ''' Brightness is kept as text, so "100" is written to 亮度值 as is.
  ''' </summary>
  Private Sub lum100亮度ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lum100亮度ToolStripMenuItem.Click
    For index2 As Int16 = 0 To DataGridViewControlCur.SelectedRows.Count - 1
      DataGridViewControlCur.SelectedRows(index2).Cells(2).Value = "100"
    Next
  End Sub
  ''' <summary>
  ''' "0" is stored as a brightness value, which is different from 不受控.
  ''' </summary>
  Private Sub lum0亮度ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lum0亮度ToolStripMenuItem1.Click
    For index2 As Int16 = 0 To DataGridViewControlCur.SelectedRows.Count - 1
      DataGridViewControlCur.SelectedRows(index2).Cells(2).Value = "0"
    Next
  End Sub
  ''' <summary>
  ''' Same effect as the 不受控 menu item, offered as a button.
  ''' </summary>
  Private Sub Buttonclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonclear.Click
    For index2 As Int16 = 0 To DataGridViewControlCur.SelectedRows.Count - 1
      DataGridViewControlCur.SelectedRows(index2).Cells(2).Value = "不受控"
    Next
  End Sub
  ''' <summary>
  ''' Same effect as the 100 menu item, for every selected row.
  ''' </summary>
  Private Sub ButtonSet100Lum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet100Lum.Click
    For index2 As Int16 = 0 To DataGridViewControlCur.SelectedRows.Count - 1
      DataGridViewControlCur.SelectedRows(index2).Cells(2).Value = "100"
    Next
  End Sub
  ''' <summary>
  ''' Same effect as the 0 menu item, for every selected row.
  ''' </summary>
  Private Sub ButtonSet0Lum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet0Lum.Click
    For index2 As Int16 = 0 To DataGridViewControlCur.SelectedRows.Count - 1
      DataGridViewControlCur.SelectedRows(index2).Cells(2).Value = "0"
    Next
  End Sub

End Class
