''' <summary>
''' Adds one area from the dialog: an empty name is refused, otherwise the number and name go into
''' the Area table over frmMain's shared connection, then the same pair is appended to both
''' main-form area grids and the dialog closes.
''' </summary>
Public Class FrmAddArea

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox2.Text = "" Then
            MsgBox("区域名称不能为空！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If

        frmMain.sqlConnection.Open()
        frmMain.SqlCommand = New OleDb.OleDbCommand("INSERT INTO Area (区域号,区域名称) values (?,?)", frmMain.sqlConnection)
        ' Val turns non-numeric text into 0.
        frmMain.SqlCommand.Parameters.AddWithValue("@AreaNo", Val(TextBox1.Text))
        frmMain.SqlCommand.Parameters.AddWithValue("@AreaName", TextBox2.Text)
        frmMain.SqlCommand.ExecuteNonQuery()
        frmMain.sqlConnection.Close()

        ' Appended to both grids, as LoadDeviceList lists the areas in the order they were stored.
        frmMain.DataGridViewArea.Rows.Add(Val(TextBox1.Text), TextBox2.Text)
        frmMain.DataGridViewSceneArea.Rows.Add(Val(TextBox1.Text), TextBox2.Text)
        Me.Close()
    End Sub

End Class
