Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lum0亮度ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.不受控ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripSetLum = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.lum100亮度ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimerNet = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripButtonpassword = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonUpdata = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonNet = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonDeviceControl = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonTimer = New System.Windows.Forms.ToolStripButton()
        Me.TimerCFG = New System.Windows.Forms.Timer(Me.components)
        Me.版本说明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemAbort = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.添加设备ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.其他参数设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.映射属性表设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.设置主地址ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.DataGridViewDevCur = New System.Windows.Forms.DataGridView()
        Me.ColumnDevID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDevType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnArea = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnCurcuit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDeviceCurcuitName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonSaveArea = New System.Windows.Forms.Button()
        Me.ButtonCleanTree = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.ButtonAddArea = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TreeViewWGDev = New System.Windows.Forms.TreeView()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.DataGridViewArea = New System.Windows.Forms.DataGridView()
        Me.ColumnDeviceArea = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDeviceAreaName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.ButtonSet0Lum = New System.Windows.Forms.Button()
        Me.ButtonSet100Lum = New System.Windows.Forms.Button()
        Me.Buttonclear = New System.Windows.Forms.Button()
        Me.DataGridViewControlCur = New System.Windows.Forms.DataGridView()
        Me.ColumnIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnLum = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Columndevice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSceneNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnCurName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.ButtonAddScene = New System.Windows.Forms.Button()
        Me.DataGridViewScene = New System.Windows.Forms.DataGridView()
        Me.ColumnOpen = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnClose = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnScene = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ButtonSaveScene = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.DataGridViewSceneArea = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ToolStripMenuItemDel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ColumnDeviceIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDeviceId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDeviceNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDeviceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnData = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnDeviceCfg = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TimerRcvData = New System.Windows.Forms.Timer(Me.components)
        Me.设置面板背光亮度ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStripSetLum.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.DataGridViewDevCur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.DataGridViewArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.DataGridViewControlCur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.DataGridViewScene, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox10.SuspendLayout()
        CType(Me.DataGridViewSceneArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lum0亮度ToolStripMenuItem1
        '
        Me.lum0亮度ToolStripMenuItem1.Name = "lum0亮度ToolStripMenuItem1"
        Me.lum0亮度ToolStripMenuItem1.Size = New System.Drawing.Size(132, 22)
        Me.lum0亮度ToolStripMenuItem1.Text = "0%亮度"
        '
        '不受控ToolStripMenuItem
        '
        Me.不受控ToolStripMenuItem.Name = "不受控ToolStripMenuItem"
        Me.不受控ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.不受控ToolStripMenuItem.Text = "不受控"
        '
        'ContextMenuStripSetLum
        '
        Me.ContextMenuStripSetLum.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.不受控ToolStripMenuItem, Me.lum100亮度ToolStripMenuItem, Me.lum0亮度ToolStripMenuItem1})
        Me.ContextMenuStripSetLum.Name = "ContextMenuStripSetLum"
        Me.ContextMenuStripSetLum.Size = New System.Drawing.Size(133, 70)
        '
        'lum100亮度ToolStripMenuItem
        '
        Me.lum100亮度ToolStripMenuItem.Name = "lum100亮度ToolStripMenuItem"
        Me.lum100亮度ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.lum100亮度ToolStripMenuItem.Text = "100%亮度"
        '
        'TimerNet
        '
        Me.TimerNet.Interval = 500
        '
        'ToolStripButtonpassword
        '
        Me.ToolStripButtonpassword.Image = CType(resources.GetObject("ToolStripButtonpassword.Image"), System.Drawing.Image)
        Me.ToolStripButtonpassword.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonpassword.Name = "ToolStripButtonpassword"
        Me.ToolStripButtonpassword.Size = New System.Drawing.Size(60, 56)
        Me.ToolStripButtonpassword.Text = "加密设置"
        Me.ToolStripButtonpassword.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButtonpassword.ToolTipText = "加密设置"
        Me.ToolStripButtonpassword.Visible = False
        '
        'ToolStripButtonUpdata
        '
        Me.ToolStripButtonUpdata.Image = CType(resources.GetObject("ToolStripButtonUpdata.Image"), System.Drawing.Image)
        Me.ToolStripButtonUpdata.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonUpdata.Name = "ToolStripButtonUpdata"
        Me.ToolStripButtonUpdata.Size = New System.Drawing.Size(60, 56)
        Me.ToolStripButtonUpdata.Text = "远程升级"
        Me.ToolStripButtonUpdata.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonSearch
        '
        Me.ToolStripButtonSearch.Image = CType(resources.GetObject("ToolStripButtonSearch.Image"), System.Drawing.Image)
        Me.ToolStripButtonSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonSearch.Name = "ToolStripButtonSearch"
        Me.ToolStripButtonSearch.Size = New System.Drawing.Size(60, 56)
        Me.ToolStripButtonSearch.Text = "搜索设备"
        Me.ToolStripButtonSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonNet
        '
        Me.ToolStripButtonNet.Image = CType(resources.GetObject("ToolStripButtonNet.Image"), System.Drawing.Image)
        Me.ToolStripButtonNet.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonNet.Name = "ToolStripButtonNet"
        Me.ToolStripButtonNet.Size = New System.Drawing.Size(60, 56)
        Me.ToolStripButtonNet.Text = "网络设置"
        Me.ToolStripButtonNet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(35, 35)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonNet, Me.ToolStripButtonSearch, Me.ToolStripButtonDeviceControl, Me.ToolStripButtonTimer, Me.ToolStripButtonUpdata, Me.ToolStripButtonpassword})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1312, 59)
        Me.ToolStrip1.TabIndex = 21
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonDeviceControl
        '
        Me.ToolStripButtonDeviceControl.Image = CType(resources.GetObject("ToolStripButtonDeviceControl.Image"), System.Drawing.Image)
        Me.ToolStripButtonDeviceControl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonDeviceControl.Name = "ToolStripButtonDeviceControl"
        Me.ToolStripButtonDeviceControl.Size = New System.Drawing.Size(60, 56)
        Me.ToolStripButtonDeviceControl.Text = "设备控制"
        Me.ToolStripButtonDeviceControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButtonTimer
        '
        Me.ToolStripButtonTimer.Image = CType(resources.GetObject("ToolStripButtonTimer.Image"), System.Drawing.Image)
        Me.ToolStripButtonTimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonTimer.Name = "ToolStripButtonTimer"
        Me.ToolStripButtonTimer.Size = New System.Drawing.Size(48, 56)
        Me.ToolStripButtonTimer.Text = "定时器"
        Me.ToolStripButtonTimer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButtonTimer.Visible = False
        '
        '版本说明ToolStripMenuItem
        '
        Me.版本说明ToolStripMenuItem.Name = "版本说明ToolStripMenuItem"
        Me.版本说明ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.版本说明ToolStripMenuItem.Text = "版本说明"
        '
        'ToolStripMenuItemAbort
        '
        Me.ToolStripMenuItemAbort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.版本说明ToolStripMenuItem})
        Me.ToolStripMenuItemAbort.Name = "ToolStripMenuItemAbort"
        Me.ToolStripMenuItemAbort.Size = New System.Drawing.Size(44, 21)
        Me.ToolStripMenuItemAbort.Text = "关于"
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.Name = "帮助ToolStripMenuItem"
        Me.帮助ToolStripMenuItem.Size = New System.Drawing.Size(44, 21)
        Me.帮助ToolStripMenuItem.Text = "帮助"
        '
        '添加设备ToolStripMenuItem
        '
        Me.添加设备ToolStripMenuItem.Name = "添加设备ToolStripMenuItem"
        Me.添加设备ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.添加设备ToolStripMenuItem.Text = "添加设备"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加设备ToolStripMenuItem, Me.其他参数设置ToolStripMenuItem, Me.映射属性表设置ToolStripMenuItem, Me.设置主地址ToolStripMenuItem, Me.设置面板背光亮度ToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(44, 21)
        Me.ToolStripMenuItem1.Text = "设置"
        '
        '其他参数设置ToolStripMenuItem
        '
        Me.其他参数设置ToolStripMenuItem.Name = "其他参数设置ToolStripMenuItem"
        Me.其他参数设置ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.其他参数设置ToolStripMenuItem.Text = "其他参数设置"
        '
        '映射属性表设置ToolStripMenuItem
        '
        Me.映射属性表设置ToolStripMenuItem.Name = "映射属性表设置ToolStripMenuItem"
        Me.映射属性表设置ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.映射属性表设置ToolStripMenuItem.Text = "映射属性表设置"
        '
        '设置主地址ToolStripMenuItem
        '
        Me.设置主地址ToolStripMenuItem.Name = "设置主地址ToolStripMenuItem"
        Me.设置主地址ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.设置主地址ToolStripMenuItem.Text = "设置主地址"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.帮助ToolStripMenuItem, Me.ToolStripMenuItemAbort})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1312, 25)
        Me.MenuStrip1.TabIndex = 20
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel4, Me.ToolStripProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 630)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1312, 22)
        Me.StatusStrip1.TabIndex = 18
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(59, 17)
        Me.ToolStripStatusLabel5.Text = "网络状态:"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(32, 17)
        Me.ToolStripStatusLabel4.Text = "断开"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Visible = False
        '
        'DataGridViewDevCur
        '
        Me.DataGridViewDevCur.AllowUserToAddRows = False
        Me.DataGridViewDevCur.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewDevCur.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDevCur.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnDevID, Me.ColumnDevType, Me.ColumnArea, Me.ColumnCurcuit, Me.ColumnDeviceCurcuitName})
        Me.DataGridViewDevCur.Location = New System.Drawing.Point(3, 17)
        Me.DataGridViewDevCur.Name = "DataGridViewDevCur"
        Me.DataGridViewDevCur.ReadOnly = True
        Me.DataGridViewDevCur.RowTemplate.Height = 23
        Me.DataGridViewDevCur.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewDevCur.Size = New System.Drawing.Size(663, 451)
        Me.DataGridViewDevCur.TabIndex = 0
        '
        'ColumnDevID
        '
        Me.ColumnDevID.FillWeight = 80.0!
        Me.ColumnDevID.HeaderText = "设备地址"
        Me.ColumnDevID.Name = "ColumnDevID"
        Me.ColumnDevID.ReadOnly = True
        Me.ColumnDevID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnDevType
        '
        Me.ColumnDevType.FillWeight = 80.0!
        Me.ColumnDevType.HeaderText = "设备名称"
        Me.ColumnDevType.Name = "ColumnDevType"
        Me.ColumnDevType.ReadOnly = True
        Me.ColumnDevType.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnArea
        '
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.ColumnArea.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColumnArea.FillWeight = 40.0!
        Me.ColumnArea.HeaderText = "区域"
        Me.ColumnArea.Name = "ColumnArea"
        Me.ColumnArea.ReadOnly = True
        Me.ColumnArea.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        '
        'ColumnCurcuit
        '
        Me.ColumnCurcuit.FillWeight = 60.0!
        Me.ColumnCurcuit.HeaderText = "回路号"
        Me.ColumnCurcuit.Name = "ColumnCurcuit"
        Me.ColumnCurcuit.ReadOnly = True
        Me.ColumnCurcuit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnDeviceCurcuitName
        '
        Me.ColumnDeviceCurcuitName.HeaderText = "回路名称"
        Me.ColumnDeviceCurcuitName.Name = "ColumnDeviceCurcuitName"
        Me.ColumnDeviceCurcuitName.ReadOnly = True
        Me.ColumnDeviceCurcuitName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnDeviceCurcuitName.Width = 180
        '
        'ButtonSaveArea
        '
        Me.ButtonSaveArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveArea.Location = New System.Drawing.Point(192, 454)
        Me.ButtonSaveArea.Name = "ButtonSaveArea"
        Me.ButtonSaveArea.Size = New System.Drawing.Size(75, 29)
        Me.ButtonSaveArea.TabIndex = 2
        Me.ButtonSaveArea.Text = "保存区域"
        Me.ButtonSaveArea.UseVisualStyleBackColor = True
        '
        'ButtonCleanTree
        '
        Me.ButtonCleanTree.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonCleanTree.Location = New System.Drawing.Point(270, 445)
        Me.ButtonCleanTree.Name = "ButtonCleanTree"
        Me.ButtonCleanTree.Size = New System.Drawing.Size(75, 29)
        Me.ButtonCleanTree.TabIndex = 2
        Me.ButtonCleanTree.Text = "清除划分"
        Me.ButtonCleanTree.UseVisualStyleBackColor = True
        Me.ButtonCleanTree.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.DataGridViewDevCur)
        Me.GroupBox9.Location = New System.Drawing.Point(638, 12)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(669, 471)
        Me.GroupBox9.TabIndex = 1
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "当前区域回路"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.ButtonAddArea)
        Me.TabPage5.Controls.Add(Me.ButtonSaveArea)
        Me.TabPage5.Controls.Add(Me.GroupBox9)
        Me.TabPage5.Controls.Add(Me.GroupBox8)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1300, 495)
        Me.TabPage5.TabIndex = 0
        Me.TabPage5.Text = "  划分区域  "
        '
        'ButtonAddArea
        '
        Me.ButtonAddArea.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddArea.Location = New System.Drawing.Point(12, 454)
        Me.ButtonAddArea.Name = "ButtonAddArea"
        Me.ButtonAddArea.Size = New System.Drawing.Size(75, 29)
        Me.ButtonAddArea.TabIndex = 2
        Me.ButtonAddArea.Text = "添加区域"
        Me.ButtonAddArea.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.RadioButton2)
        Me.GroupBox8.Controls.Add(Me.RadioButton1)
        Me.GroupBox8.Controls.Add(Me.TreeViewWGDev)
        Me.GroupBox8.Controls.Add(Me.ButtonCleanTree)
        Me.GroupBox8.Location = New System.Drawing.Point(279, 9)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(351, 474)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "设备回路"
        '
        'RadioButton2
        '
        Me.RadioButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(59, 451)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "清除"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 451)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "添加"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'TreeViewWGDev
        '
        Me.TreeViewWGDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeViewWGDev.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TreeViewWGDev.Location = New System.Drawing.Point(6, 20)
        Me.TreeViewWGDev.Name = "TreeViewWGDev"
        Me.TreeViewWGDev.Size = New System.Drawing.Size(339, 419)
        Me.TreeViewWGDev.TabIndex = 0
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.DataGridViewArea)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(267, 451)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "区域"
        '
        'DataGridViewArea
        '
        Me.DataGridViewArea.AllowUserToAddRows = False
        Me.DataGridViewArea.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewArea.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewArea.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnDeviceArea, Me.ColumnDeviceAreaName})
        Me.DataGridViewArea.Location = New System.Drawing.Point(6, 20)
        Me.DataGridViewArea.Name = "DataGridViewArea"
        Me.DataGridViewArea.RowTemplate.Height = 23
        Me.DataGridViewArea.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewArea.Size = New System.Drawing.Size(255, 425)
        Me.DataGridViewArea.TabIndex = 3
        '
        'ColumnDeviceArea
        '
        Me.ColumnDeviceArea.HeaderText = "区域号"
        Me.ColumnDeviceArea.Name = "ColumnDeviceArea"
        Me.ColumnDeviceArea.ReadOnly = True
        Me.ColumnDeviceArea.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnDeviceAreaName
        '
        Me.ColumnDeviceAreaName.HeaderText = "区域名称"
        Me.ColumnDeviceAreaName.Name = "ColumnDeviceAreaName"
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabControl2.Location = New System.Drawing.Point(0, 0)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1308, 524)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox12)
        Me.TabPage6.Controls.Add(Me.GroupBox11)
        Me.TabPage6.Controls.Add(Me.GroupBox10)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1300, 495)
        Me.TabPage6.TabIndex = 1
        Me.TabPage6.Text = "  设置场景  "
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox12.Controls.Add(Me.ButtonSet0Lum)
        Me.GroupBox12.Controls.Add(Me.ButtonSet100Lum)
        Me.GroupBox12.Controls.Add(Me.Buttonclear)
        Me.GroupBox12.Controls.Add(Me.DataGridViewControlCur)
        Me.GroupBox12.Location = New System.Drawing.Point(725, 1)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(567, 486)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "场景内所控制的回路"
        '
        'ButtonSet0Lum
        '
        Me.ButtonSet0Lum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSet0Lum.Location = New System.Drawing.Point(186, 444)
        Me.ButtonSet0Lum.Name = "ButtonSet0Lum"
        Me.ButtonSet0Lum.Size = New System.Drawing.Size(84, 31)
        Me.ButtonSet0Lum.TabIndex = 3
        Me.ButtonSet0Lum.Text = "0%亮度"
        Me.ButtonSet0Lum.UseVisualStyleBackColor = True
        '
        'ButtonSet100Lum
        '
        Me.ButtonSet100Lum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSet100Lum.Location = New System.Drawing.Point(96, 444)
        Me.ButtonSet100Lum.Name = "ButtonSet100Lum"
        Me.ButtonSet100Lum.Size = New System.Drawing.Size(84, 31)
        Me.ButtonSet100Lum.TabIndex = 3
        Me.ButtonSet100Lum.Text = "100%亮度"
        Me.ButtonSet100Lum.UseVisualStyleBackColor = True
        '
        'Buttonclear
        '
        Me.Buttonclear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Buttonclear.Location = New System.Drawing.Point(6, 444)
        Me.Buttonclear.Name = "Buttonclear"
        Me.Buttonclear.Size = New System.Drawing.Size(84, 31)
        Me.Buttonclear.TabIndex = 3
        Me.Buttonclear.Text = "不受控"
        Me.Buttonclear.UseVisualStyleBackColor = True
        '
        'DataGridViewControlCur
        '
        Me.DataGridViewControlCur.AllowUserToAddRows = False
        Me.DataGridViewControlCur.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewControlCur.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewControlCur.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnIndex, Me.Column10, Me.ColumnLum, Me.Columndevice, Me.ColumnSceneNumber, Me.ColumnCurName})
        Me.DataGridViewControlCur.Location = New System.Drawing.Point(6, 19)
        Me.DataGridViewControlCur.Name = "DataGridViewControlCur"
        Me.DataGridViewControlCur.RowTemplate.Height = 23
        Me.DataGridViewControlCur.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewControlCur.Size = New System.Drawing.Size(555, 419)
        Me.DataGridViewControlCur.TabIndex = 0
        '
        'ColumnIndex
        '
        Me.ColumnIndex.HeaderText = "序号"
        Me.ColumnIndex.Name = "ColumnIndex"
        Me.ColumnIndex.ReadOnly = True
        Me.ColumnIndex.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnIndex.Width = 50
        '
        'Column10
        '
        Me.Column10.HeaderText = "设备地址"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column10.Width = 80
        '
        'ColumnLum
        '
        Me.ColumnLum.HeaderText = "亮度值"
        Me.ColumnLum.Items.AddRange(New Object() {"不受控", "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.ColumnLum.Name = "ColumnLum"
        '
        'Columndevice
        '
        Me.Columndevice.HeaderText = "设备名称"
        Me.Columndevice.Name = "Columndevice"
        Me.Columndevice.ReadOnly = True
        Me.Columndevice.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnSceneNumber
        '
        Me.ColumnSceneNumber.HeaderText = "回路号"
        Me.ColumnSceneNumber.Name = "ColumnSceneNumber"
        Me.ColumnSceneNumber.ReadOnly = True
        Me.ColumnSceneNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSceneNumber.Width = 60
        '
        'ColumnCurName
        '
        Me.ColumnCurName.HeaderText = "回路名称"
        Me.ColumnCurName.Name = "ColumnCurName"
        Me.ColumnCurName.ReadOnly = True
        Me.ColumnCurName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.ButtonAddScene)
        Me.GroupBox11.Controls.Add(Me.DataGridViewScene)
        Me.GroupBox11.Controls.Add(Me.ButtonSaveScene)
        Me.GroupBox11.Location = New System.Drawing.Point(251, 3)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(468, 473)
        Me.GroupBox11.TabIndex = 1
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "区域内的场景"
        '
        'ButtonAddScene
        '
        Me.ButtonAddScene.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddScene.Location = New System.Drawing.Point(306, 442)
        Me.ButtonAddScene.Name = "ButtonAddScene"
        Me.ButtonAddScene.Size = New System.Drawing.Size(75, 31)
        Me.ButtonAddScene.TabIndex = 3
        Me.ButtonAddScene.Text = "添加场景"
        Me.ButtonAddScene.UseVisualStyleBackColor = True
        '
        'DataGridViewScene
        '
        Me.DataGridViewScene.AllowUserToAddRows = False
        Me.DataGridViewScene.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewScene.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewScene.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnOpen, Me.ColumnClose, Me.ColumnScene, Me.ColumnName})
        Me.DataGridViewScene.Location = New System.Drawing.Point(0, 17)
        Me.DataGridViewScene.Name = "DataGridViewScene"
        Me.DataGridViewScene.RowTemplate.Height = 23
        Me.DataGridViewScene.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewScene.Size = New System.Drawing.Size(462, 419)
        Me.DataGridViewScene.TabIndex = 0
        '
        'ColumnOpen
        '
        Me.ColumnOpen.HeaderText = "开场景"
        Me.ColumnOpen.Name = "ColumnOpen"
        '
        'ColumnClose
        '
        Me.ColumnClose.HeaderText = "关场景"
        Me.ColumnClose.Name = "ColumnClose"
        '
        'ColumnScene
        '
        Me.ColumnScene.HeaderText = "场景号"
        Me.ColumnScene.Name = "ColumnScene"
        Me.ColumnScene.ReadOnly = True
        Me.ColumnScene.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnName
        '
        Me.ColumnName.HeaderText = "场景名称"
        Me.ColumnName.Name = "ColumnName"
        Me.ColumnName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ButtonSaveScene
        '
        Me.ButtonSaveScene.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ButtonSaveScene.Location = New System.Drawing.Point(387, 442)
        Me.ButtonSaveScene.Name = "ButtonSaveScene"
        Me.ButtonSaveScene.Size = New System.Drawing.Size(75, 31)
        Me.ButtonSaveScene.TabIndex = 3
        Me.ButtonSaveScene.Text = "保存"
        Me.ButtonSaveScene.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox10.Controls.Add(Me.DataGridViewSceneArea)
        Me.GroupBox10.Location = New System.Drawing.Point(4, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(241, 486)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "区域"
        '
        'DataGridViewSceneArea
        '
        Me.DataGridViewSceneArea.AllowUserToAddRows = False
        Me.DataGridViewSceneArea.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewSceneArea.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSceneArea.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.DataGridViewSceneArea.Location = New System.Drawing.Point(6, 17)
        Me.DataGridViewSceneArea.Name = "DataGridViewSceneArea"
        Me.DataGridViewSceneArea.ReadOnly = True
        Me.DataGridViewSceneArea.RowTemplate.Height = 23
        Me.DataGridViewSceneArea.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewSceneArea.Size = New System.Drawing.Size(229, 456)
        Me.DataGridViewSceneArea.TabIndex = 4
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "区域号"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "区域名称"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1304, 520)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "区域场景设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(721, 592)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(0, 12)
        Me.Label21.TabIndex = 10
        '
        'ToolStripMenuItemDel
        '
        Me.ToolStripMenuItemDel.Name = "ToolStripMenuItemDel"
        Me.ToolStripMenuItemDel.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItemDel.Text = "删除设备"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemDel})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 26)
        Me.ContextMenuStrip1.Text = "删除设备"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnDeviceIndex, Me.ColumnDeviceId, Me.ColumnDeviceNumber, Me.ColumnDeviceName, Me.ColumnData, Me.ColumnDeviceCfg, Me.Column1})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1304, 520)
        Me.DataGridView1.TabIndex = 0
        '
        'ColumnDeviceIndex
        '
        Me.ColumnDeviceIndex.HeaderText = "序号"
        Me.ColumnDeviceIndex.Name = "ColumnDeviceIndex"
        Me.ColumnDeviceIndex.ReadOnly = True
        Me.ColumnDeviceIndex.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnDeviceId
        '
        Me.ColumnDeviceId.HeaderText = "设备地址"
        Me.ColumnDeviceId.Name = "ColumnDeviceId"
        Me.ColumnDeviceId.ReadOnly = True
        Me.ColumnDeviceId.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnDeviceNumber
        '
        Me.ColumnDeviceNumber.HeaderText = "设备编号"
        Me.ColumnDeviceNumber.Name = "ColumnDeviceNumber"
        Me.ColumnDeviceNumber.ReadOnly = True
        Me.ColumnDeviceNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnDeviceName
        '
        Me.ColumnDeviceName.HeaderText = "设备名称"
        Me.ColumnDeviceName.Name = "ColumnDeviceName"
        Me.ColumnDeviceName.ReadOnly = True
        Me.ColumnDeviceName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnData
        '
        Me.ColumnData.HeaderText = "日期"
        Me.ColumnData.Name = "ColumnData"
        Me.ColumnData.ReadOnly = True
        Me.ColumnData.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ColumnDeviceCfg
        '
        Me.ColumnDeviceCfg.HeaderText = "参数设置"
        Me.ColumnDeviceCfg.Name = "ColumnDeviceCfg"
        Me.ColumnDeviceCfg.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "备注"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 300
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1304, 520)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "设备搜索"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(1, 87)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1312, 546)
        Me.TabControl1.TabIndex = 19
        '
        'TimerRcvData
        '
        Me.TimerRcvData.Interval = 1000
        '
        '设置面板背光亮度ToolStripMenuItem
        '
        Me.设置面板背光亮度ToolStripMenuItem.Name = "设置面板背光亮度ToolStripMenuItem"
        Me.设置面板背光亮度ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.设置面板背光亮度ToolStripMenuItem.Text = "设置面板背光亮度"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 652)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "S-BUS配置系统V1.4"
        Me.ContextMenuStripSetLum.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.DataGridViewDevCur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.DataGridViewArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        CType(Me.DataGridViewControlCur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        CType(Me.DataGridViewScene, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox10.ResumeLayout(False)
        CType(Me.DataGridViewSceneArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
