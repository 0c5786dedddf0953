''' <summary>
''' Checks that showing the main window loads what is already in Dat.mdb. Rows are first written
''' straight into the database. Each grid, the device tree and the function table are then read back
''' on the UI thread.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowLoadsDevicesAreasScenesTreeAndFunctionTable()
        Using ui As New UiSession()
            ' The device's address 5 and its name make up its tree node text, and its remark lands
            ' in column 6 of the device grid.
            ui.Query("INSERT INTO DeviceList (设备地址,设备编号,设备名称,日期,备注) values (?,?,?,?,?)", 5, &H1002, "主机设备", "2024-01-15", "hall")
            ui.Query("INSERT INTO DevCurcuitArea (DeviceID,回路1,回路2,回路1区域号,回路2区域号) values (?,?,?,?,?)", 1, "True", "True", "1", "")
            ui.Query("INSERT INTO CurcuitName (DeviceID,回路号,回路名称,回路属性) values (?,?,?,?), (?,?,?,?)", 1, 1, "Lamp", "空", 1, 2, "Fan", "空")
            ui.Query("INSERT INTO Scene (AreaID,场景号,场景名称) values (?,?,?)", 1, 1, "Evening")

            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       main.Show()
                       Assert.Equal("S-BUS配置系统V1.4", main.Text)
                       Assert.Equal(1, main.DataGridView1.Rows.Count)
                       Assert.Equal("hall", main.DataGridView1.Rows(0).Cells(6).Value)
                       Assert.Equal("区域1", main.DataGridViewArea.Rows(0).Cells(1).Value)
                       Assert.Equal("区域1", main.DataGridViewSceneArea.Rows(0).Cells(1).Value)
                       Assert.Equal("Evening", main.DataGridViewScene.Rows(0).Cells(3).Value)
                       Assert.Equal("5 主机设备", main.TreeViewWGDev.Nodes(0).Text)
                       Assert.Equal("回路号:1 区域:1#Lamp", main.TreeViewWGDev.Nodes(0).Nodes(0).Text)
                       ' Circuit 2 was stored with an empty area number, which the tree shows as
                       ' area 0.
                       Assert.Equal("回路号:2 区域:0#Fan", main.TreeViewWGDev.Nodes(0).Nodes(1).Text)
                       Assert.Equal(1, main.DataGridViewDevCur.Rows.Count)
                       Assert.Equal("灯1", main.FunTab(10))
                       Assert.Equal("总关", main.FunTab(220))
                   End Sub)
        End Using
    End Sub
End Class
