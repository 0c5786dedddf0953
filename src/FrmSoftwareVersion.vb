''' <summary>
''' Copies the main window's caption into Label1 whenever the form loads.
''' </summary>
Public Class FrmSoftwareVersion
    Private Sub FrmSoftwareVersion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '程序名称与版本号取自主窗口标题
        Label1.Text = frmMain.Text
    End Sub
End Class
