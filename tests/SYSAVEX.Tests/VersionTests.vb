''' <summary>
''' Shows the main window and clicks its 版本说明 menu item. It then checks that FrmSoftwareVersion
''' opens with the same name and version text the main window uses as its title.
''' </summary>
Public Class VersionTests
    <Fact>
    Public Sub VersionShowsTheProgramNameAndVersion()
        Using ui As New UiSession()
            ui.Run(Sub()
                       UiSession.Forms.frmMain.Show()
                       UiSession.Click(UiSession.Forms.frmMain.版本说明ToolStripMenuItem)
                       Assert.True(UiSession.Forms.FrmSoftwareVersion.Visible)
                       Assert.Equal("S-BUS配置系统V1.4", UiSession.Forms.FrmSoftwareVersion.Label1.Text)
                   End Sub)
        End Using
    End Sub
End Class
