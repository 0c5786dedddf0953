''' <summary>
''' Opens FrmSetRcuID over a client connection. Button1 sends a B2 00 read, and the reply sets
''' NumericUpDown1 to 1; Button2 then sends B2 01 with the new address 9.
''' </summary>
Public Class MainAddressTests
    <Fact>
    Public Sub ReadShowsTheB2ReplyAndSetSendsTheNewAddress()
        Using gateway As New Gateway(), ui As New UiSession()
            ui.Run(Sub() UiSession.Forms.frmMain.Show())
            gateway.ConnectClient(ui)
            ui.Run(Sub()
                       UiSession.Click(UiSession.Forms.frmMain.设置主地址ToolStripMenuItem)
                       UiSession.Click(UiSession.Forms.FrmSetRcuID.Button1)
                   End Sub)
            Assert.True(gateway.WaitLine("B2 00 read main address"))
            Assert.True(ui.WaitFor(Function() UiSession.Forms.FrmSetRcuID.NumericUpDown1.Value = 1))
            ui.Run(Sub()
                       ' The new value is entered through Text, and the frame shows the control's
                       ' value follows it.
                       UiSession.Forms.FrmSetRcuID.NumericUpDown1.Text = "9"
                       UiSession.Click(UiSession.Forms.FrmSetRcuID.Button2)
                   End Sub)
            Assert.True(gateway.WaitLine("B2 01 set main address=9"))
        End Using
    End Sub
End Class
