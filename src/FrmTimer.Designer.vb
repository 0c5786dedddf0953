<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTimer
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGridViewWorkDay = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Label2 = New System.Windows.Forms.Label
        Me.DataGridViewDayTimerTab = New System.Windows.Forms.DataGridView
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column6 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Column7 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.ButtonAdd = New System.Windows.Forms.Button
        Me.ButtonRead = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.NumericUpDownTab = New System.Windows.Forms.NumericUpDown
        Me.ButtonScene = New System.Windows.Forms.Button
        CType(Me.DataGridViewWorkDay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewDayTimerTab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownTab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "工作日"
        '
        'DataGridViewWorkDay
        '
        Me.DataGridViewWorkDay.AllowUserToAddRows = False
        Me.DataGridViewWorkDay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewWorkDay.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.DataGridViewWorkDay.Location = New System.Drawing.Point(12, 27)
        Me.DataGridViewWorkDay.Name = "DataGridViewWorkDay"
        Me.DataGridViewWorkDay.RowTemplate.Height = 23
        Me.DataGridViewWorkDay.Size = New System.Drawing.Size(430, 400)
        Me.DataGridViewWorkDay.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "事件号"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "备注"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column3
        '
        Me.Column3.HeaderText = "日期"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 120
        '
        'Column4
        '
        Me.Column4.HeaderText = "时刻表号"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 60
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(460, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "时间点"
        '
        'DataGridViewDayTimerTab
        '
        Me.DataGridViewDayTimerTab.AllowUserToAddRows = False
        Me.DataGridViewDayTimerTab.AllowUserToDeleteRows = False
        Me.DataGridViewDayTimerTab.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDayTimerTab.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column5, Me.Column6, Me.Column7})
        Me.DataGridViewDayTimerTab.Location = New System.Drawing.Point(460, 27)
        Me.DataGridViewDayTimerTab.Name = "DataGridViewDayTimerTab"
        Me.DataGridViewDayTimerTab.RowTemplate.Height = 23
        Me.DataGridViewDayTimerTab.Size = New System.Drawing.Size(240, 400)
        Me.DataGridViewDayTimerTab.TabIndex = 3
        '
        'Column5
        '
        Me.Column5.HeaderText = "序号"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 35
        '
        'Column6
        '
        Me.Column6.HeaderText = "小时"
        Me.Column6.Items.AddRange(New Object() {"无", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 70
        '
        'Column7
        '
        Me.Column7.HeaderText = "分钟"
        Me.Column7.Items.AddRange(New Object() {"无", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 70
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Location = New System.Drawing.Point(12, 437)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(75, 28)
        Me.ButtonAdd.TabIndex = 4
        Me.ButtonAdd.Text = "添加"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'ButtonRead
        '
        Me.ButtonRead.Location = New System.Drawing.Point(93, 437)
        Me.ButtonRead.Name = "ButtonRead"
        Me.ButtonRead.Size = New System.Drawing.Size(75, 28)
        Me.ButtonRead.TabIndex = 5
        Me.ButtonRead.Text = "读取"
        Me.ButtonRead.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(174, 437)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 28)
        Me.ButtonSave.TabIndex = 6
        Me.ButtonSave.Text = "保存"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(460, 445)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "时刻表号："
        '
        'NumericUpDownTab
        '
        Me.NumericUpDownTab.Location = New System.Drawing.Point(525, 441)
        Me.NumericUpDownTab.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDownTab.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownTab.Name = "NumericUpDownTab"
        Me.NumericUpDownTab.Size = New System.Drawing.Size(50, 21)
        Me.NumericUpDownTab.TabIndex = 8
        Me.NumericUpDownTab.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ButtonScene
        '
        Me.ButtonScene.Location = New System.Drawing.Point(590, 437)
        Me.ButtonScene.Name = "ButtonScene"
        Me.ButtonScene.Size = New System.Drawing.Size(110, 28)
        Me.ButtonScene.TabIndex = 9
        Me.ButtonScene.Text = "设定时刻表场景"
        Me.ButtonScene.UseVisualStyleBackColor = True
        '
        'FrmTimer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 475)
        Me.Controls.Add(Me.ButtonScene)
        Me.Controls.Add(Me.NumericUpDownTab)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonSave)
        Me.Controls.Add(Me.ButtonRead)
        Me.Controls.Add(Me.ButtonAdd)
        Me.Controls.Add(Me.DataGridViewDayTimerTab)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataGridViewWorkDay)
        Me.Controls.Add(Me.Label1)
        Me.Name = "FrmTimer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "定时器"
        CType(Me.DataGridViewWorkDay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewDayTimerTab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownTab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewWorkDay As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewDayTimerTab As System.Windows.Forms.DataGridView
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ButtonAdd As System.Windows.Forms.Button
    Friend WithEvents ButtonRead As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownTab As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonScene As System.Windows.Forms.Button
End Class
