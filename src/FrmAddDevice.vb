''' <summary>
''' Stores one hand-entered device by staging it as a one-row search result for
''' frmMain.DeviceListAdd, and refuses while a save is running.
''' </summary>
Public Class FrmAddDevice
    Private Sub FrmAddDevice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts on the first device type, so ComboBox1.Text holds a type name.
        ComboBox1.SelectedIndex = 0
    End Sub

    '添加设备：与搜索到的设备一样，经 FrmSearch.DataGridView1 一行交给 frmMain.DeviceListAdd 保存
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If frmMain.ToolStripProgressBar1.Visible = True Then
            MsgBox("数据正在保存，请稍后！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        ' Trim lets surrounding spaces pass, and Val below then reads the number.
        If IsNumeric(Trim(TextBox1.Text)) = False Then
            MsgBox("请输入正确的设备地址！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If
        Dim DeviceNumber As Integer
        DeviceNumber = frmMain.DeviceTypeToDeviceNumber(ComboBox1.Text, Val(NumericUpDown1.Text), Val(NumericUpDown2.Text))

        ' The grid is cleared before and after, so it holds only this row while DeviceListAdd runs
        ' and is left empty afterwards.
        FrmSearch.DataGridView1.Rows.Clear()
        FrmSearch.DataGridView1.Rows.Add()
        ' Cell 0 is the row number 1, and cell 4 is today's date as yyyy-MM-dd.
        FrmSearch.DataGridView1.Rows(0).Cells(0).Value = 1
        FrmSearch.DataGridView1.Rows(0).Cells(1).Value = Val(TextBox1.Text)
        FrmSearch.DataGridView1.Rows(0).Cells(2).Value = DeviceNumber
        FrmSearch.DataGridView1.Rows(0).Cells(3).Value = ComboBox1.Text
        FrmSearch.DataGridView1.Rows(0).Cells(4).Value = Format(Now, "yyyy-MM-dd")
        frmMain.DeviceListAdd()
        FrmSearch.DataGridView1.Rows.Clear()
        MsgBox("添加成功！", MsgBoxStyle.Information, "提示！")
    End Sub
End Class
