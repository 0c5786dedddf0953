''' <summary>
''' Adds a scene to the area selected in the main form's scene area grid: the area number is looked
''' up to get its Area key, the scene is inserted under that key, and its number and name are
''' appended to the scene grid before the dialog closes.
''' </summary>
Public Class FrmAddScene

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim AreaID As Long

        If TextBox2.Text = "" Then
            MsgBox("场景名称不能为空！", MsgBoxStyle.Information, "提示！")
            Exit Sub
        End If

        frmMain.sqlConnection.Open()
        ' The scene belongs to the area selected in the scene area grid, stored under its Area key.
        frmMain.SqlCommand = New OleDb.OleDbCommand("select * from Area where 区域号 = ?", frmMain.sqlConnection)
        frmMain.SqlCommand.Parameters.AddWithValue("@AreaNo", Val(frmMain.DataGridViewSceneArea.CurrentRow.Cells(0).Value))
        frmMain.DataReader = frmMain.SqlCommand.ExecuteReader
        ' With no matching Area row, AreaID keeps its default 0, and the insert still runs with
        ' that value.
        If frmMain.DataReader.Read Then
            AreaID = frmMain.DataReader.Item(0)
        End If

        frmMain.SqlCommand = New OleDb.OleDbCommand("INSERT INTO Scene (AreaID,场景号,场景名称) values (?,?,?)", frmMain.sqlConnection)
        frmMain.SqlCommand.Parameters.AddWithValue("@AreaID", AreaID)
        frmMain.SqlCommand.Parameters.AddWithValue("@SceneNo", Val(TextBox1.Text))
        frmMain.SqlCommand.Parameters.AddWithValue("@SceneName", TextBox2.Text)
        frmMain.SqlCommand.ExecuteNonQuery()
        frmMain.sqlConnection.Close()

        ' Only cells 2 and 3 are set, the same cells LoadDeviceList fills for scenes.
        frmMain.DataGridViewScene.Rows.Add()
        frmMain.DataGridViewScene.Rows(frmMain.DataGridViewScene.Rows.Count - 1).Cells(2).Value = Val(TextBox1.Text)
        frmMain.DataGridViewScene.Rows(frmMain.DataGridViewScene.Rows.Count - 1).Cells(3).Value = TextBox2.Text
        Me.Close()
    End Sub

End Class
