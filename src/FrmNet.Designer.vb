<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNet
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ButtonNet = New System.Windows.Forms.Button
        Me.Label23 = New System.Windows.Forms.Label
        Me.TextBoxIPProt = New System.Windows.Forms.TextBox
        Me.TextBoxIP = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboBoxMode = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ButtonServer = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonNet
        '
        Me.ButtonNet.Location = New System.Drawing.Point(211, 18)
        Me.ButtonNet.Name = "ButtonNet"
        Me.ButtonNet.Size = New System.Drawing.Size(75, 23)
        Me.ButtonNet.TabIndex = 14
        Me.ButtonNet.Text = "连接"
        Me.ButtonNet.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(209, 73)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 12)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "端口:"
        '
        'TextBoxIPProt
        '
        Me.TextBoxIPProt.Location = New System.Drawing.Point(250, 70)
        Me.TextBoxIPProt.Name = "TextBoxIPProt"
        Me.TextBoxIPProt.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxIPProt.TabIndex = 16
        Me.TextBoxIPProt.Text = "5012"
        '
        'TextBoxIP
        '
        Me.TextBoxIP.Location = New System.Drawing.Point(81, 70)
        Me.TextBoxIP.Name = "TextBoxIP"
        Me.TextBoxIP.Size = New System.Drawing.Size(100, 21)
        Me.TextBoxIP.TabIndex = 17
        Me.TextBoxIP.Text = "192.168.1.75"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 12)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "服务器IP:"
        '
        'ComboBoxMode
        '
        Me.ComboBoxMode.FormattingEnabled = True
        Me.ComboBoxMode.Items.AddRange(New Object() {"服务器", "客户端"})
        Me.ComboBoxMode.Location = New System.Drawing.Point(81, 21)
        Me.ComboBoxMode.Name = "ComboBoxMode"
        Me.ComboBoxMode.Size = New System.Drawing.Size(121, 20)
        Me.ComboBoxMode.TabIndex = 18
        Me.ComboBoxMode.Text = "服务器"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "通信方式："
        '
        'ButtonServer
        '
        Me.ButtonServer.Location = New System.Drawing.Point(292, 18)
        Me.ButtonServer.Name = "ButtonServer"
        Me.ButtonServer.Size = New System.Drawing.Size(75, 23)
        Me.ButtonServer.TabIndex = 14
        Me.ButtonServer.Text = "监听"
        Me.ButtonServer.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.DataGridView1.Location = New System.Drawing.Point(4, 113)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.Size = New System.Drawing.Size(373, 368)
        Me.DataGridView1.TabIndex = 20
        '
        'Column1
        '
        Me.Column1.HeaderText = "设备IP"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 200
        '
        'FrmNet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(379, 481)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBoxMode)
        Me.Controls.Add(Me.TextBoxIP)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonServer)
        Me.Controls.Add(Me.ButtonNet)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TextBoxIPProt)
        Me.MaximizeBox = False
        Me.Name = "FrmNet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "网络设置"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonNet As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBoxIPProt As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxIP As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ButtonServer As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
