''' <summary>
''' Inserts two devices straight into DeviceList, then drives frmMain's grid. A remark typed into
''' column 6 of row 1 is written back only once OnCellEndEdit is raised, and it lands on the row
''' whose 设备地址 is 2. Deleting the selected row 0 through ToolStripMenuItemDel removes address 1 from
''' both the grid and the table. That leaves address 2, which grid column 1 holds as a Long.
''' </summary>
Public Class DeviceListTests
    <Fact>
    Public Sub RemarkIsSavedAndDeleteRemovesTheDevice()
        Using ui As New UiSession()
            ui.Query("INSERT INTO DeviceList (设备地址,设备编号,设备名称,日期,备注) values (?,?,?,?,?), (?,?,?,?,?)",
                     1, &H1002, "主机设备", "2024-01-15", "", 2, &H2004, "模块设备", "2024-01-15", "")
            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       main.Show()
                       main.DataGridView1.Rows(1).Cells(6).Value = "kitchen"
                       UiSession.Raise(main.DataGridView1, "OnCellEndEdit", New DataGridViewCellEventArgs(6, 1))
                   End Sub)
            Assert.Equal("kitchen", ui.Query("select 备注 from DeviceList where 设备地址 = ?", 2).Single()(0))

            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       main.DataGridView1.ClearSelection()
                       main.DataGridView1.Rows(0).Selected = True
                       UiSession.Click(main.ToolStripMenuItemDel)
                       Assert.Equal(1, main.DataGridView1.Rows.Count)
                       Assert.Equal(2L, main.DataGridView1.Rows(0).Cells(1).Value)
                   End Sub)
            Assert.Equal(2L, ui.Query("select 设备地址 from DeviceList").Single()(0))
        End Using
    End Sub
End Class
