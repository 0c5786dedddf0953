''' <summary>
''' Renames entries in FrmEditFunTab's grid and checks that the new names are saved and still
''' resolve to the function they replace. After Button1, main.FunTab shows 客厅灯 for row 10, SearchFun
''' maps 客厅灯 back to 灯1 and 灯1 to an empty name, and GetAttrVal turns 灯1 into 50. The save writes
''' all 160 FunEditTab rows and stores the cleared row 11 as an empty string. Disposing both forms
''' and showing frmMain again reloads 客厅灯 from that table.
''' </summary>
Public Class FunctionNameTests
    <Fact>
    Public Sub RenamedFunctionsAreSavedAndResolveToTheirCode()
        Using ui As New UiSession()
            ui.Run(Sub()
                       Dim main = UiSession.Forms.frmMain
                       main.Show()
                       UiSession.Click(main.映射属性表设置ToolStripMenuItem)
                       Dim edit = UiSession.Forms.FrmEditFunTab
                       edit.DataGridView1.Rows(10).Cells(2).Value = "客厅灯"
                       ' A cleared name is saved as an empty one.
                       edit.DataGridView1.Rows(11).Cells(2).Value = Nothing
                       UiSession.Click(edit.Button1)
                       Assert.Equal("客厅灯", main.FunTab(10))
                       Assert.Equal("灯1", edit.SearchFun("客厅灯"))
                       Assert.Equal("", edit.SearchFun("灯1"))
                       Assert.Equal(50S, UiSession.Forms.FrmDeviceSet.GetAttrVal(edit.SearchFun("客厅灯")))
                       ' A name that is neither listed nor a light is 255, as 空 is.
                       Assert.Equal(255S, UiSession.Forms.FrmDeviceSet.GetAttrVal("客厅灯"))
                   End Sub)
            Assert.Contains("保存成功！", ui.Messages)
            Assert.Equal(160, ui.Query("select * from FunEditTab").Count)
            Assert.Equal("", ui.Query("select 新属性 from FunEditTab")(11)(0))

            ' The next start reads the saved names back.
            ui.Run(Sub()
                       UiSession.Forms.frmMain.Dispose()
                       UiSession.Forms.FrmEditFunTab.Dispose()
                       UiSession.Forms.frmMain.Show()
                       Assert.Equal("客厅灯", UiSession.Forms.frmMain.FunTab(10))
                   End Sub)
        End Using
    End Sub
End Class
