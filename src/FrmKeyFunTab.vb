Public Class FrmKeyFunTab

    Private Sub FrmKeyFunTab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ButtonN shows FunTab(N - 1), so names changed in FrmEditFunTab show here too.
        For Each Btn As Button In TabPage1.Controls
            Btn.Text = frmMain.FunTab(Val(Mid(Btn.Name, 7)) - 1)
            AddHandler Btn.Click, AddressOf FunButton_Click
        Next
    End Sub

    Private Sub FunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The chosen function goes into the key's 按键功能 cell; 导入 then takes it into the map.
        FrmDeviceSet.DataGridView1.CurrentRow.Cells(5).Value = sender.Text
        Me.Close()
    End Sub
End Class
