Public Class FrmAttrFunTab

    Private Sub FrmAttrFunTab_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ButtonN shows FunTab(N - 1), so names changed in FrmEditFunTab show here too.
        For Each Page As TabPage In TabControl1.TabPages
            For Each Btn As Button In Page.Controls
                Btn.Text = frmMain.FunTab(Val(Mid(Btn.Name, 7)) - 1)
                AddHandler Btn.Click, AddressOf FunButton_Click
            Next
        Next
    End Sub

    Private Sub FunButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The attribute goes to the form that opened the picker, its owner: 其他参数设置 (column 1)
        ' or 设备控制 (column 3).
        If TypeOf Owner Is FrmOtherParaSet Then
            FrmOtherParaSet.DataGridView1.CurrentRow.Cells(1).Value = sender.Text
        Else
            FrmDeviceControl.DataGridView1.CurrentRow.Cells(3).Value = sender.Text
        End If
        Me.Close()
    End Sub
End Class
