<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUpdata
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
        Me.components = New System.ComponentModel.Container()
        Me.Buttonopen = New System.Windows.Forms.Button()
        Me.Buttonsend = New System.Windows.Forms.Button()
        Me.ProgressBarUpdata = New System.Windows.Forms.ProgressBar()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TextBoxrcv = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TextBoxdir = New System.Windows.Forms.TextBox()
        Me.Buttonbootloader = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Buttonopen
        '
        Me.Buttonopen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Buttonopen.Location = New System.Drawing.Point(87, 275)
        Me.Buttonopen.Name = "Buttonopen"
        Me.Buttonopen.Size = New System.Drawing.Size(75, 26)
        Me.Buttonopen.TabIndex = 1
        Me.Buttonopen.Text = "打开文件"
        Me.Buttonopen.UseVisualStyleBackColor = True
        '
        'Buttonsend
        '
        Me.Buttonsend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Buttonsend.Location = New System.Drawing.Point(165, 275)
        Me.Buttonsend.Name = "Buttonsend"
        Me.Buttonsend.Size = New System.Drawing.Size(75, 26)
        Me.Buttonsend.TabIndex = 1
        Me.Buttonsend.Text = "发送文件"
        Me.Buttonsend.UseVisualStyleBackColor = True
        '
        'ProgressBarUpdata
        '
        Me.ProgressBarUpdata.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBarUpdata.Location = New System.Drawing.Point(243, 278)
        Me.ProgressBarUpdata.Name = "ProgressBarUpdata"
        Me.ProgressBarUpdata.Size = New System.Drawing.Size(228, 23)
        Me.ProgressBarUpdata.TabIndex = 3
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TextBoxrcv
        '
        Me.TextBoxrcv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxrcv.BackColor = System.Drawing.Color.Black
        Me.TextBoxrcv.ForeColor = System.Drawing.Color.GreenYellow
        Me.TextBoxrcv.Location = New System.Drawing.Point(-3, -1)
        Me.TextBoxrcv.MaxLength = 102400000
        Me.TextBoxrcv.Multiline = True
        Me.TextBoxrcv.Name = "TextBoxrcv"
        Me.TextBoxrcv.ReadOnly = True
        Me.TextBoxrcv.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxrcv.Size = New System.Drawing.Size(711, 270)
        Me.TextBoxrcv.TabIndex = 4
        '
        'Timer1
        '
        '
        'TextBoxdir
        '
        Me.TextBoxdir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxdir.Location = New System.Drawing.Point(2, 308)
        Me.TextBoxdir.Name = "TextBoxdir"
        Me.TextBoxdir.ReadOnly = True
        Me.TextBoxdir.Size = New System.Drawing.Size(701, 21)
        Me.TextBoxdir.TabIndex = 5
        '
        'Buttonbootloader
        '
        Me.Buttonbootloader.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Buttonbootloader.Location = New System.Drawing.Point(550, 275)
        Me.Buttonbootloader.Name = "Buttonbootloader"
        Me.Buttonbootloader.Size = New System.Drawing.Size(97, 26)
        Me.Buttonbootloader.TabIndex = 9
        Me.Buttonbootloader.Text = "进入bootloader"
        Me.Buttonbootloader.UseVisualStyleBackColor = True
        '
        'Timer2
        '
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(650, 282)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 12)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "0"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(475, 275)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(69, 26)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "启动"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(2, 275)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(79, 26)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "选择MAC升级"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'FrmUpdata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(708, 341)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Buttonbootloader)
        Me.Controls.Add(Me.TextBoxdir)
        Me.Controls.Add(Me.TextBoxrcv)
        Me.Controls.Add(Me.ProgressBarUpdata)
        Me.Controls.Add(Me.Buttonsend)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Buttonopen)
        Me.Name = "FrmUpdata"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "固件升级"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Buttonopen As System.Windows.Forms.Button
    Friend WithEvents Buttonsend As System.Windows.Forms.Button
    Friend WithEvents ProgressBarUpdata As System.Windows.Forms.ProgressBar
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBoxrcv As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBoxdir As System.Windows.Forms.TextBox
    Friend WithEvents Buttonbootloader As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
