<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKeyFunTab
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button39 = New System.Windows.Forms.Button
        Me.Button40 = New System.Windows.Forms.Button
        Me.Button49 = New System.Windows.Forms.Button
        Me.Button50 = New System.Windows.Forms.Button
        Me.Button58 = New System.Windows.Forms.Button
        Me.Button59 = New System.Windows.Forms.Button
        Me.Button60 = New System.Windows.Forms.Button
        Me.Button68 = New System.Windows.Forms.Button
        Me.Button69 = New System.Windows.Forms.Button
        Me.Button70 = New System.Windows.Forms.Button
        Me.Button71 = New System.Windows.Forms.Button
        Me.Button72 = New System.Windows.Forms.Button
        Me.Button73 = New System.Windows.Forms.Button
        Me.Button74 = New System.Windows.Forms.Button
        Me.Button75 = New System.Windows.Forms.Button
        Me.Button76 = New System.Windows.Forms.Button
        Me.Button77 = New System.Windows.Forms.Button
        Me.Button78 = New System.Windows.Forms.Button
        Me.Button79 = New System.Windows.Forms.Button
        Me.Button80 = New System.Windows.Forms.Button
        Me.Button81 = New System.Windows.Forms.Button
        Me.Button82 = New System.Windows.Forms.Button
        Me.Button83 = New System.Windows.Forms.Button
        Me.Button84 = New System.Windows.Forms.Button
        Me.Button85 = New System.Windows.Forms.Button
        Me.Button86 = New System.Windows.Forms.Button
        Me.Button87 = New System.Windows.Forms.Button
        Me.Button88 = New System.Windows.Forms.Button
        Me.Button89 = New System.Windows.Forms.Button
        Me.Button90 = New System.Windows.Forms.Button
        Me.Button91 = New System.Windows.Forms.Button
        Me.Button92 = New System.Windows.Forms.Button
        Me.Button93 = New System.Windows.Forms.Button
        Me.Button94 = New System.Windows.Forms.Button
        Me.Button95 = New System.Windows.Forms.Button
        Me.Button96 = New System.Windows.Forms.Button
        Me.Button97 = New System.Windows.Forms.Button
        Me.Button98 = New System.Windows.Forms.Button
        Me.Button99 = New System.Windows.Forms.Button
        Me.Button100 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Location = New System.Drawing.Point(2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(912, 518)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.Button11)
        Me.TabPage1.Controls.Add(Me.Button12)
        Me.TabPage1.Controls.Add(Me.Button13)
        Me.TabPage1.Controls.Add(Me.Button14)
        Me.TabPage1.Controls.Add(Me.Button15)
        Me.TabPage1.Controls.Add(Me.Button16)
        Me.TabPage1.Controls.Add(Me.Button17)
        Me.TabPage1.Controls.Add(Me.Button20)
        Me.TabPage1.Controls.Add(Me.Button21)
        Me.TabPage1.Controls.Add(Me.Button22)
        Me.TabPage1.Controls.Add(Me.Button23)
        Me.TabPage1.Controls.Add(Me.Button24)
        Me.TabPage1.Controls.Add(Me.Button25)
        Me.TabPage1.Controls.Add(Me.Button26)
        Me.TabPage1.Controls.Add(Me.Button30)
        Me.TabPage1.Controls.Add(Me.Button39)
        Me.TabPage1.Controls.Add(Me.Button40)
        Me.TabPage1.Controls.Add(Me.Button49)
        Me.TabPage1.Controls.Add(Me.Button50)
        Me.TabPage1.Controls.Add(Me.Button58)
        Me.TabPage1.Controls.Add(Me.Button59)
        Me.TabPage1.Controls.Add(Me.Button60)
        Me.TabPage1.Controls.Add(Me.Button68)
        Me.TabPage1.Controls.Add(Me.Button69)
        Me.TabPage1.Controls.Add(Me.Button70)
        Me.TabPage1.Controls.Add(Me.Button71)
        Me.TabPage1.Controls.Add(Me.Button72)
        Me.TabPage1.Controls.Add(Me.Button73)
        Me.TabPage1.Controls.Add(Me.Button74)
        Me.TabPage1.Controls.Add(Me.Button75)
        Me.TabPage1.Controls.Add(Me.Button76)
        Me.TabPage1.Controls.Add(Me.Button77)
        Me.TabPage1.Controls.Add(Me.Button78)
        Me.TabPage1.Controls.Add(Me.Button79)
        Me.TabPage1.Controls.Add(Me.Button80)
        Me.TabPage1.Controls.Add(Me.Button81)
        Me.TabPage1.Controls.Add(Me.Button82)
        Me.TabPage1.Controls.Add(Me.Button83)
        Me.TabPage1.Controls.Add(Me.Button84)
        Me.TabPage1.Controls.Add(Me.Button85)
        Me.TabPage1.Controls.Add(Me.Button86)
        Me.TabPage1.Controls.Add(Me.Button87)
        Me.TabPage1.Controls.Add(Me.Button88)
        Me.TabPage1.Controls.Add(Me.Button89)
        Me.TabPage1.Controls.Add(Me.Button90)
        Me.TabPage1.Controls.Add(Me.Button91)
        Me.TabPage1.Controls.Add(Me.Button92)
        Me.TabPage1.Controls.Add(Me.Button93)
        Me.TabPage1.Controls.Add(Me.Button94)
        Me.TabPage1.Controls.Add(Me.Button95)
        Me.TabPage1.Controls.Add(Me.Button96)
        Me.TabPage1.Controls.Add(Me.Button97)
        Me.TabPage1.Controls.Add(Me.Button98)
        Me.TabPage1.Controls.Add(Me.Button99)
        Me.TabPage1.Controls.Add(Me.Button100)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(904, 492)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "开关1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(904, 492)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "开关2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(904, 492)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "开关3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(904, 492)
        Me.TabPage7.TabIndex = 3
        Me.TabPage7.Text = "开关4"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(10, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 42)
        Me.Button1.TabIndex = 0
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(99, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 42)
        Me.Button2.TabIndex = 1
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(188, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(83, 42)
        Me.Button3.TabIndex = 2
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(277, 7)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(83, 42)
        Me.Button4.TabIndex = 3
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(366, 7)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(83, 42)
        Me.Button5.TabIndex = 4
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(455, 7)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(83, 42)
        Me.Button6.TabIndex = 5
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(544, 7)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(83, 42)
        Me.Button7.TabIndex = 6
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Location = New System.Drawing.Point(811, 7)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(83, 42)
        Me.Button10.TabIndex = 7
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button11.Location = New System.Drawing.Point(10, 55)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(83, 42)
        Me.Button11.TabIndex = 8
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12.Location = New System.Drawing.Point(99, 55)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(83, 42)
        Me.Button12.TabIndex = 9
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button13.Location = New System.Drawing.Point(188, 55)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(83, 42)
        Me.Button13.TabIndex = 10
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button14.Location = New System.Drawing.Point(277, 55)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(83, 42)
        Me.Button14.TabIndex = 11
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button15.Location = New System.Drawing.Point(366, 55)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(83, 42)
        Me.Button15.TabIndex = 12
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button16.Location = New System.Drawing.Point(455, 55)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(83, 42)
        Me.Button16.TabIndex = 13
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button17.Location = New System.Drawing.Point(544, 55)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(83, 42)
        Me.Button17.TabIndex = 14
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button20.Location = New System.Drawing.Point(811, 55)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(83, 42)
        Me.Button20.TabIndex = 15
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button21.Location = New System.Drawing.Point(10, 101)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(83, 42)
        Me.Button21.TabIndex = 16
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button22.Location = New System.Drawing.Point(99, 101)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(83, 42)
        Me.Button22.TabIndex = 17
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button23.Location = New System.Drawing.Point(188, 101)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(83, 42)
        Me.Button23.TabIndex = 18
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button24.Location = New System.Drawing.Point(277, 101)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(83, 42)
        Me.Button24.TabIndex = 19
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button25.Location = New System.Drawing.Point(366, 101)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(83, 42)
        Me.Button25.TabIndex = 20
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button26.Location = New System.Drawing.Point(455, 101)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(83, 42)
        Me.Button26.TabIndex = 21
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button30.Location = New System.Drawing.Point(811, 101)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(83, 42)
        Me.Button30.TabIndex = 22
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button39.Location = New System.Drawing.Point(722, 149)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(83, 42)
        Me.Button39.TabIndex = 23
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button40.Location = New System.Drawing.Point(811, 149)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(83, 42)
        Me.Button40.TabIndex = 24
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button49.Location = New System.Drawing.Point(722, 198)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(83, 42)
        Me.Button49.TabIndex = 25
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button50.Location = New System.Drawing.Point(811, 198)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(83, 42)
        Me.Button50.TabIndex = 26
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button58
        '
        Me.Button58.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button58.Location = New System.Drawing.Point(633, 246)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(83, 42)
        Me.Button58.TabIndex = 27
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button59
        '
        Me.Button59.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button59.Location = New System.Drawing.Point(722, 246)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(83, 42)
        Me.Button59.TabIndex = 28
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button60.Location = New System.Drawing.Point(811, 246)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(83, 42)
        Me.Button60.TabIndex = 29
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button68
        '
        Me.Button68.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button68.Location = New System.Drawing.Point(633, 294)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(83, 42)
        Me.Button68.TabIndex = 30
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Button69
        '
        Me.Button69.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button69.Location = New System.Drawing.Point(722, 294)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(83, 42)
        Me.Button69.TabIndex = 31
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Button70
        '
        Me.Button70.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button70.Location = New System.Drawing.Point(811, 294)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(83, 42)
        Me.Button70.TabIndex = 32
        Me.Button70.UseVisualStyleBackColor = True
        '
        'Button71
        '
        Me.Button71.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button71.Location = New System.Drawing.Point(10, 342)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(83, 42)
        Me.Button71.TabIndex = 33
        Me.Button71.UseVisualStyleBackColor = True
        '
        'Button72
        '
        Me.Button72.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button72.Location = New System.Drawing.Point(99, 342)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(83, 42)
        Me.Button72.TabIndex = 34
        Me.Button72.UseVisualStyleBackColor = True
        '
        'Button73
        '
        Me.Button73.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button73.Location = New System.Drawing.Point(188, 342)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(83, 42)
        Me.Button73.TabIndex = 35
        Me.Button73.UseVisualStyleBackColor = True
        '
        'Button74
        '
        Me.Button74.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button74.Location = New System.Drawing.Point(277, 342)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(83, 42)
        Me.Button74.TabIndex = 36
        Me.Button74.UseVisualStyleBackColor = True
        '
        'Button75
        '
        Me.Button75.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button75.Location = New System.Drawing.Point(366, 342)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(83, 42)
        Me.Button75.TabIndex = 37
        Me.Button75.UseVisualStyleBackColor = True
        '
        'Button76
        '
        Me.Button76.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button76.Location = New System.Drawing.Point(455, 342)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(83, 42)
        Me.Button76.TabIndex = 38
        Me.Button76.UseVisualStyleBackColor = True
        '
        'Button77
        '
        Me.Button77.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button77.Location = New System.Drawing.Point(544, 342)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(83, 42)
        Me.Button77.TabIndex = 39
        Me.Button77.UseVisualStyleBackColor = True
        '
        'Button78
        '
        Me.Button78.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button78.Location = New System.Drawing.Point(633, 342)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(83, 42)
        Me.Button78.TabIndex = 40
        Me.Button78.UseVisualStyleBackColor = True
        '
        'Button79
        '
        Me.Button79.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button79.Location = New System.Drawing.Point(722, 342)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(83, 42)
        Me.Button79.TabIndex = 41
        Me.Button79.UseVisualStyleBackColor = True
        '
        'Button80
        '
        Me.Button80.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button80.Location = New System.Drawing.Point(811, 342)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(83, 42)
        Me.Button80.TabIndex = 42
        Me.Button80.UseVisualStyleBackColor = True
        '
        'Button81
        '
        Me.Button81.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button81.Location = New System.Drawing.Point(10, 390)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(83, 42)
        Me.Button81.TabIndex = 43
        Me.Button81.UseVisualStyleBackColor = True
        '
        'Button82
        '
        Me.Button82.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button82.Location = New System.Drawing.Point(99, 390)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(83, 42)
        Me.Button82.TabIndex = 44
        Me.Button82.UseVisualStyleBackColor = True
        '
        'Button83
        '
        Me.Button83.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button83.Location = New System.Drawing.Point(188, 390)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(83, 42)
        Me.Button83.TabIndex = 45
        Me.Button83.UseVisualStyleBackColor = True
        '
        'Button84
        '
        Me.Button84.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button84.Location = New System.Drawing.Point(277, 390)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(83, 42)
        Me.Button84.TabIndex = 46
        Me.Button84.UseVisualStyleBackColor = True
        '
        'Button85
        '
        Me.Button85.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button85.Location = New System.Drawing.Point(366, 390)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(83, 42)
        Me.Button85.TabIndex = 47
        Me.Button85.UseVisualStyleBackColor = True
        '
        'Button86
        '
        Me.Button86.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button86.Location = New System.Drawing.Point(455, 390)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(83, 42)
        Me.Button86.TabIndex = 48
        Me.Button86.UseVisualStyleBackColor = True
        '
        'Button87
        '
        Me.Button87.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button87.Location = New System.Drawing.Point(544, 390)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(83, 42)
        Me.Button87.TabIndex = 49
        Me.Button87.UseVisualStyleBackColor = True
        '
        'Button88
        '
        Me.Button88.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button88.Location = New System.Drawing.Point(633, 390)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(83, 42)
        Me.Button88.TabIndex = 50
        Me.Button88.UseVisualStyleBackColor = True
        '
        'Button89
        '
        Me.Button89.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button89.Location = New System.Drawing.Point(722, 390)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(83, 42)
        Me.Button89.TabIndex = 51
        Me.Button89.UseVisualStyleBackColor = True
        '
        'Button90
        '
        Me.Button90.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button90.Location = New System.Drawing.Point(811, 390)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(83, 42)
        Me.Button90.TabIndex = 52
        Me.Button90.UseVisualStyleBackColor = True
        '
        'Button91
        '
        Me.Button91.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button91.Location = New System.Drawing.Point(10, 438)
        Me.Button91.Name = "Button91"
        Me.Button91.Size = New System.Drawing.Size(83, 42)
        Me.Button91.TabIndex = 53
        Me.Button91.UseVisualStyleBackColor = True
        '
        'Button92
        '
        Me.Button92.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button92.Location = New System.Drawing.Point(99, 438)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(83, 42)
        Me.Button92.TabIndex = 54
        Me.Button92.UseVisualStyleBackColor = True
        '
        'Button93
        '
        Me.Button93.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button93.Location = New System.Drawing.Point(188, 438)
        Me.Button93.Name = "Button93"
        Me.Button93.Size = New System.Drawing.Size(83, 42)
        Me.Button93.TabIndex = 55
        Me.Button93.UseVisualStyleBackColor = True
        '
        'Button94
        '
        Me.Button94.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button94.Location = New System.Drawing.Point(277, 438)
        Me.Button94.Name = "Button94"
        Me.Button94.Size = New System.Drawing.Size(83, 42)
        Me.Button94.TabIndex = 56
        Me.Button94.UseVisualStyleBackColor = True
        '
        'Button95
        '
        Me.Button95.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button95.Location = New System.Drawing.Point(366, 438)
        Me.Button95.Name = "Button95"
        Me.Button95.Size = New System.Drawing.Size(83, 42)
        Me.Button95.TabIndex = 57
        Me.Button95.UseVisualStyleBackColor = True
        '
        'Button96
        '
        Me.Button96.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button96.Location = New System.Drawing.Point(455, 438)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(83, 42)
        Me.Button96.TabIndex = 58
        Me.Button96.UseVisualStyleBackColor = True
        '
        'Button97
        '
        Me.Button97.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button97.Location = New System.Drawing.Point(544, 438)
        Me.Button97.Name = "Button97"
        Me.Button97.Size = New System.Drawing.Size(83, 42)
        Me.Button97.TabIndex = 59
        Me.Button97.UseVisualStyleBackColor = True
        '
        'Button98
        '
        Me.Button98.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button98.Location = New System.Drawing.Point(633, 438)
        Me.Button98.Name = "Button98"
        Me.Button98.Size = New System.Drawing.Size(83, 42)
        Me.Button98.TabIndex = 60
        Me.Button98.UseVisualStyleBackColor = True
        '
        'Button99
        '
        Me.Button99.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button99.Location = New System.Drawing.Point(722, 438)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(83, 42)
        Me.Button99.TabIndex = 61
        Me.Button99.UseVisualStyleBackColor = True
        '
        'Button100
        '
        Me.Button100.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button100.Location = New System.Drawing.Point(811, 438)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(83, 42)
        Me.Button100.TabIndex = 62
        Me.Button100.UseVisualStyleBackColor = True
        '
        'FrmKeyFunTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 523)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.Name = "FrmKeyFunTab"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "按键功能表"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button80 As System.Windows.Forms.Button
    Friend WithEvents Button75 As System.Windows.Forms.Button
    Friend WithEvents Button79 As System.Windows.Forms.Button
    Friend WithEvents Button74 As System.Windows.Forms.Button
    Friend WithEvents Button78 As System.Windows.Forms.Button
    Friend WithEvents Button73 As System.Windows.Forms.Button
    Friend WithEvents Button77 As System.Windows.Forms.Button
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents Button76 As System.Windows.Forms.Button
    Friend WithEvents Button100 As System.Windows.Forms.Button
    Friend WithEvents Button99 As System.Windows.Forms.Button
    Friend WithEvents Button98 As System.Windows.Forms.Button
    Friend WithEvents Button97 As System.Windows.Forms.Button
    Friend WithEvents Button96 As System.Windows.Forms.Button
    Friend WithEvents Button95 As System.Windows.Forms.Button
    Friend WithEvents Button94 As System.Windows.Forms.Button
    Friend WithEvents Button93 As System.Windows.Forms.Button
    Friend WithEvents Button92 As System.Windows.Forms.Button
    Friend WithEvents Button91 As System.Windows.Forms.Button
    Friend WithEvents Button90 As System.Windows.Forms.Button
    Friend WithEvents Button89 As System.Windows.Forms.Button
    Friend WithEvents Button88 As System.Windows.Forms.Button
    Friend WithEvents Button87 As System.Windows.Forms.Button
    Friend WithEvents Button86 As System.Windows.Forms.Button
    Friend WithEvents Button85 As System.Windows.Forms.Button
    Friend WithEvents Button84 As System.Windows.Forms.Button
    Friend WithEvents Button83 As System.Windows.Forms.Button
    Friend WithEvents Button82 As System.Windows.Forms.Button
    Friend WithEvents Button81 As System.Windows.Forms.Button
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents Button70 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
End Class
