<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAttrFunTab
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.Button24 = New System.Windows.Forms.Button
        Me.Button25 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.Button32 = New System.Windows.Forms.Button
        Me.Button33 = New System.Windows.Forms.Button
        Me.Button34 = New System.Windows.Forms.Button
        Me.Button35 = New System.Windows.Forms.Button
        Me.Button36 = New System.Windows.Forms.Button
        Me.Button37 = New System.Windows.Forms.Button
        Me.Button38 = New System.Windows.Forms.Button
        Me.Button39 = New System.Windows.Forms.Button
        Me.Button40 = New System.Windows.Forms.Button
        Me.Button41 = New System.Windows.Forms.Button
        Me.Button42 = New System.Windows.Forms.Button
        Me.Button43 = New System.Windows.Forms.Button
        Me.Button44 = New System.Windows.Forms.Button
        Me.Button45 = New System.Windows.Forms.Button
        Me.Button46 = New System.Windows.Forms.Button
        Me.Button47 = New System.Windows.Forms.Button
        Me.Button48 = New System.Windows.Forms.Button
        Me.Button49 = New System.Windows.Forms.Button
        Me.Button50 = New System.Windows.Forms.Button
        Me.Button51 = New System.Windows.Forms.Button
        Me.Button52 = New System.Windows.Forms.Button
        Me.Button53 = New System.Windows.Forms.Button
        Me.Button54 = New System.Windows.Forms.Button
        Me.Button55 = New System.Windows.Forms.Button
        Me.Button56 = New System.Windows.Forms.Button
        Me.Button57 = New System.Windows.Forms.Button
        Me.Button58 = New System.Windows.Forms.Button
        Me.Button59 = New System.Windows.Forms.Button
        Me.Button60 = New System.Windows.Forms.Button
        Me.Button61 = New System.Windows.Forms.Button
        Me.Button62 = New System.Windows.Forms.Button
        Me.Button63 = New System.Windows.Forms.Button
        Me.Button64 = New System.Windows.Forms.Button
        Me.Button65 = New System.Windows.Forms.Button
        Me.Button66 = New System.Windows.Forms.Button
        Me.Button67 = New System.Windows.Forms.Button
        Me.Button68 = New System.Windows.Forms.Button
        Me.Button69 = New System.Windows.Forms.Button
        Me.Button70 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button80 = New System.Windows.Forms.Button
        Me.Button75 = New System.Windows.Forms.Button
        Me.Button79 = New System.Windows.Forms.Button
        Me.Button74 = New System.Windows.Forms.Button
        Me.Button78 = New System.Windows.Forms.Button
        Me.Button73 = New System.Windows.Forms.Button
        Me.Button77 = New System.Windows.Forms.Button
        Me.Button72 = New System.Windows.Forms.Button
        Me.Button76 = New System.Windows.Forms.Button
        Me.Button100 = New System.Windows.Forms.Button
        Me.Button99 = New System.Windows.Forms.Button
        Me.Button98 = New System.Windows.Forms.Button
        Me.Button97 = New System.Windows.Forms.Button
        Me.Button96 = New System.Windows.Forms.Button
        Me.Button95 = New System.Windows.Forms.Button
        Me.Button94 = New System.Windows.Forms.Button
        Me.Button93 = New System.Windows.Forms.Button
        Me.Button92 = New System.Windows.Forms.Button
        Me.Button91 = New System.Windows.Forms.Button
        Me.Button90 = New System.Windows.Forms.Button
        Me.Button89 = New System.Windows.Forms.Button
        Me.Button88 = New System.Windows.Forms.Button
        Me.Button87 = New System.Windows.Forms.Button
        Me.Button86 = New System.Windows.Forms.Button
        Me.Button85 = New System.Windows.Forms.Button
        Me.Button84 = New System.Windows.Forms.Button
        Me.Button83 = New System.Windows.Forms.Button
        Me.Button82 = New System.Windows.Forms.Button
        Me.Button81 = New System.Windows.Forms.Button
        Me.Button71 = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button110 = New System.Windows.Forms.Button
        Me.Button105 = New System.Windows.Forms.Button
        Me.Button109 = New System.Windows.Forms.Button
        Me.Button104 = New System.Windows.Forms.Button
        Me.Button108 = New System.Windows.Forms.Button
        Me.Button103 = New System.Windows.Forms.Button
        Me.Button107 = New System.Windows.Forms.Button
        Me.Button102 = New System.Windows.Forms.Button
        Me.Button106 = New System.Windows.Forms.Button
        Me.Button149 = New System.Windows.Forms.Button
        Me.Button148 = New System.Windows.Forms.Button
        Me.Button147 = New System.Windows.Forms.Button
        Me.Button146 = New System.Windows.Forms.Button
        Me.Button145 = New System.Windows.Forms.Button
        Me.Button144 = New System.Windows.Forms.Button
        Me.Button143 = New System.Windows.Forms.Button
        Me.Button142 = New System.Windows.Forms.Button
        Me.Button141 = New System.Windows.Forms.Button
        Me.Button140 = New System.Windows.Forms.Button
        Me.Button139 = New System.Windows.Forms.Button
        Me.Button138 = New System.Windows.Forms.Button
        Me.Button137 = New System.Windows.Forms.Button
        Me.Button136 = New System.Windows.Forms.Button
        Me.Button135 = New System.Windows.Forms.Button
        Me.Button134 = New System.Windows.Forms.Button
        Me.Button133 = New System.Windows.Forms.Button
        Me.Button132 = New System.Windows.Forms.Button
        Me.Button131 = New System.Windows.Forms.Button
        Me.Button130 = New System.Windows.Forms.Button
        Me.Button129 = New System.Windows.Forms.Button
        Me.Button128 = New System.Windows.Forms.Button
        Me.Button127 = New System.Windows.Forms.Button
        Me.Button126 = New System.Windows.Forms.Button
        Me.Button125 = New System.Windows.Forms.Button
        Me.Button124 = New System.Windows.Forms.Button
        Me.Button123 = New System.Windows.Forms.Button
        Me.Button122 = New System.Windows.Forms.Button
        Me.Button121 = New System.Windows.Forms.Button
        Me.Button120 = New System.Windows.Forms.Button
        Me.Button119 = New System.Windows.Forms.Button
        Me.Button118 = New System.Windows.Forms.Button
        Me.Button117 = New System.Windows.Forms.Button
        Me.Button116 = New System.Windows.Forms.Button
        Me.Button115 = New System.Windows.Forms.Button
        Me.Button114 = New System.Windows.Forms.Button
        Me.Button113 = New System.Windows.Forms.Button
        Me.Button112 = New System.Windows.Forms.Button
        Me.Button111 = New System.Windows.Forms.Button
        Me.Button101 = New System.Windows.Forms.Button
        Me.Button190 = New System.Windows.Forms.Button
        Me.Button189 = New System.Windows.Forms.Button
        Me.Button188 = New System.Windows.Forms.Button
        Me.Button187 = New System.Windows.Forms.Button
        Me.Button186 = New System.Windows.Forms.Button
        Me.Button185 = New System.Windows.Forms.Button
        Me.Button184 = New System.Windows.Forms.Button
        Me.Button183 = New System.Windows.Forms.Button
        Me.Button182 = New System.Windows.Forms.Button
        Me.Button181 = New System.Windows.Forms.Button
        Me.Button180 = New System.Windows.Forms.Button
        Me.Button179 = New System.Windows.Forms.Button
        Me.Button178 = New System.Windows.Forms.Button
        Me.Button177 = New System.Windows.Forms.Button
        Me.Button176 = New System.Windows.Forms.Button
        Me.Button175 = New System.Windows.Forms.Button
        Me.Button174 = New System.Windows.Forms.Button
        Me.Button173 = New System.Windows.Forms.Button
        Me.Button172 = New System.Windows.Forms.Button
        Me.Button171 = New System.Windows.Forms.Button
        Me.Button170 = New System.Windows.Forms.Button
        Me.Button169 = New System.Windows.Forms.Button
        Me.Button168 = New System.Windows.Forms.Button
        Me.Button167 = New System.Windows.Forms.Button
        Me.Button166 = New System.Windows.Forms.Button
        Me.Button165 = New System.Windows.Forms.Button
        Me.Button164 = New System.Windows.Forms.Button
        Me.Button163 = New System.Windows.Forms.Button
        Me.Button162 = New System.Windows.Forms.Button
        Me.Button161 = New System.Windows.Forms.Button
        Me.Button160 = New System.Windows.Forms.Button
        Me.Button159 = New System.Windows.Forms.Button
        Me.Button158 = New System.Windows.Forms.Button
        Me.Button157 = New System.Windows.Forms.Button
        Me.Button156 = New System.Windows.Forms.Button
        Me.Button155 = New System.Windows.Forms.Button
        Me.Button154 = New System.Windows.Forms.Button
        Me.Button153 = New System.Windows.Forms.Button
        Me.Button152 = New System.Windows.Forms.Button
        Me.Button151 = New System.Windows.Forms.Button
        Me.Button150 = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button10
        '
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Location = New System.Drawing.Point(811, 7)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(83, 42)
        Me.Button10.TabIndex = 19
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(722, 7)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(83, 42)
        Me.Button9.TabIndex = 18
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Location = New System.Drawing.Point(633, 7)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(83, 42)
        Me.Button8.TabIndex = 17
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(544, 7)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(83, 42)
        Me.Button7.TabIndex = 16
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(455, 7)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(83, 42)
        Me.Button6.TabIndex = 15
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(366, 7)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(83, 42)
        Me.Button5.TabIndex = 14
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(277, 7)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(83, 42)
        Me.Button4.TabIndex = 13
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(188, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(83, 42)
        Me.Button3.TabIndex = 12
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(99, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(83, 42)
        Me.Button2.TabIndex = 11
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(10, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 42)
        Me.Button1.TabIndex = 10
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button11.Location = New System.Drawing.Point(10, 55)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(83, 42)
        Me.Button11.TabIndex = 10
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12.Location = New System.Drawing.Point(99, 55)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(83, 42)
        Me.Button12.TabIndex = 11
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button13.Location = New System.Drawing.Point(188, 55)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(83, 42)
        Me.Button13.TabIndex = 12
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button14.Location = New System.Drawing.Point(277, 55)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(83, 42)
        Me.Button14.TabIndex = 13
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button15.Location = New System.Drawing.Point(366, 55)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(83, 42)
        Me.Button15.TabIndex = 14
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button16.Location = New System.Drawing.Point(455, 55)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(83, 42)
        Me.Button16.TabIndex = 15
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button17.Location = New System.Drawing.Point(544, 55)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(83, 42)
        Me.Button17.TabIndex = 16
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button18.Location = New System.Drawing.Point(633, 55)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(83, 42)
        Me.Button18.TabIndex = 17
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button19.Location = New System.Drawing.Point(722, 55)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(83, 42)
        Me.Button19.TabIndex = 18
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button20.Location = New System.Drawing.Point(811, 55)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(83, 42)
        Me.Button20.TabIndex = 19
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button21.Location = New System.Drawing.Point(10, 101)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(83, 42)
        Me.Button21.TabIndex = 10
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button22.Location = New System.Drawing.Point(99, 101)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(83, 42)
        Me.Button22.TabIndex = 11
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button23.Location = New System.Drawing.Point(188, 101)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(83, 42)
        Me.Button23.TabIndex = 12
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button24.Location = New System.Drawing.Point(277, 101)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(83, 42)
        Me.Button24.TabIndex = 13
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button25.Location = New System.Drawing.Point(366, 101)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(83, 42)
        Me.Button25.TabIndex = 14
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button26.Location = New System.Drawing.Point(455, 101)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(83, 42)
        Me.Button26.TabIndex = 15
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button27.Location = New System.Drawing.Point(544, 101)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(83, 42)
        Me.Button27.TabIndex = 16
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button28.Location = New System.Drawing.Point(633, 101)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(83, 42)
        Me.Button28.TabIndex = 17
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button29.Location = New System.Drawing.Point(722, 101)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(83, 42)
        Me.Button29.TabIndex = 18
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button30.Location = New System.Drawing.Point(811, 101)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(83, 42)
        Me.Button30.TabIndex = 19
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button31.Location = New System.Drawing.Point(10, 149)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(83, 42)
        Me.Button31.TabIndex = 10
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button32.Location = New System.Drawing.Point(99, 149)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(83, 42)
        Me.Button32.TabIndex = 11
        Me.Button32.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button33.Location = New System.Drawing.Point(188, 149)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(83, 42)
        Me.Button33.TabIndex = 12
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button34.Location = New System.Drawing.Point(277, 149)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(83, 42)
        Me.Button34.TabIndex = 13
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button35.Location = New System.Drawing.Point(366, 149)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(83, 42)
        Me.Button35.TabIndex = 14
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button36.Location = New System.Drawing.Point(455, 149)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(83, 42)
        Me.Button36.TabIndex = 15
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button37.Location = New System.Drawing.Point(544, 149)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(83, 42)
        Me.Button37.TabIndex = 16
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button38
        '
        Me.Button38.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button38.Location = New System.Drawing.Point(633, 149)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(83, 42)
        Me.Button38.TabIndex = 17
        Me.Button38.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button39.Location = New System.Drawing.Point(722, 149)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(83, 42)
        Me.Button39.TabIndex = 18
        Me.Button39.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button40.Location = New System.Drawing.Point(811, 149)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(83, 42)
        Me.Button40.TabIndex = 19
        Me.Button40.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button41.Location = New System.Drawing.Point(10, 198)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(83, 42)
        Me.Button41.TabIndex = 10
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button42.Location = New System.Drawing.Point(99, 198)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(83, 42)
        Me.Button42.TabIndex = 11
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button43.Location = New System.Drawing.Point(188, 198)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(83, 42)
        Me.Button43.TabIndex = 12
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button44
        '
        Me.Button44.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button44.Location = New System.Drawing.Point(277, 198)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(83, 42)
        Me.Button44.TabIndex = 13
        Me.Button44.UseVisualStyleBackColor = True
        '
        'Button45
        '
        Me.Button45.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button45.Location = New System.Drawing.Point(366, 198)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(83, 42)
        Me.Button45.TabIndex = 14
        Me.Button45.UseVisualStyleBackColor = True
        '
        'Button46
        '
        Me.Button46.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button46.Location = New System.Drawing.Point(455, 198)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(83, 42)
        Me.Button46.TabIndex = 15
        Me.Button46.UseVisualStyleBackColor = True
        '
        'Button47
        '
        Me.Button47.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button47.Location = New System.Drawing.Point(544, 198)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(83, 42)
        Me.Button47.TabIndex = 16
        Me.Button47.UseVisualStyleBackColor = True
        '
        'Button48
        '
        Me.Button48.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button48.Location = New System.Drawing.Point(633, 198)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(83, 42)
        Me.Button48.TabIndex = 17
        Me.Button48.UseVisualStyleBackColor = True
        '
        'Button49
        '
        Me.Button49.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button49.Location = New System.Drawing.Point(722, 198)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(83, 42)
        Me.Button49.TabIndex = 18
        Me.Button49.UseVisualStyleBackColor = True
        '
        'Button50
        '
        Me.Button50.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button50.Location = New System.Drawing.Point(811, 198)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(83, 42)
        Me.Button50.TabIndex = 19
        Me.Button50.UseVisualStyleBackColor = True
        '
        'Button51
        '
        Me.Button51.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button51.Location = New System.Drawing.Point(10, 246)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(83, 42)
        Me.Button51.TabIndex = 10
        Me.Button51.UseVisualStyleBackColor = True
        '
        'Button52
        '
        Me.Button52.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button52.Location = New System.Drawing.Point(99, 246)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(83, 42)
        Me.Button52.TabIndex = 11
        Me.Button52.UseVisualStyleBackColor = True
        '
        'Button53
        '
        Me.Button53.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button53.Location = New System.Drawing.Point(188, 246)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(83, 42)
        Me.Button53.TabIndex = 12
        Me.Button53.UseVisualStyleBackColor = True
        '
        'Button54
        '
        Me.Button54.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button54.Location = New System.Drawing.Point(277, 246)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(83, 42)
        Me.Button54.TabIndex = 13
        Me.Button54.UseVisualStyleBackColor = True
        '
        'Button55
        '
        Me.Button55.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button55.Location = New System.Drawing.Point(366, 246)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(83, 42)
        Me.Button55.TabIndex = 14
        Me.Button55.UseVisualStyleBackColor = True
        '
        'Button56
        '
        Me.Button56.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button56.Location = New System.Drawing.Point(455, 246)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(83, 42)
        Me.Button56.TabIndex = 15
        Me.Button56.UseVisualStyleBackColor = True
        '
        'Button57
        '
        Me.Button57.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button57.Location = New System.Drawing.Point(544, 246)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(83, 42)
        Me.Button57.TabIndex = 16
        Me.Button57.UseVisualStyleBackColor = True
        '
        'Button58
        '
        Me.Button58.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button58.Location = New System.Drawing.Point(633, 246)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(83, 42)
        Me.Button58.TabIndex = 17
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button59
        '
        Me.Button59.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button59.Location = New System.Drawing.Point(722, 246)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(83, 42)
        Me.Button59.TabIndex = 18
        Me.Button59.UseVisualStyleBackColor = True
        '
        'Button60
        '
        Me.Button60.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button60.Location = New System.Drawing.Point(811, 246)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(83, 42)
        Me.Button60.TabIndex = 19
        Me.Button60.UseVisualStyleBackColor = True
        '
        'Button61
        '
        Me.Button61.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button61.Location = New System.Drawing.Point(10, 294)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(83, 42)
        Me.Button61.TabIndex = 10
        Me.Button61.UseVisualStyleBackColor = True
        '
        'Button62
        '
        Me.Button62.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button62.Location = New System.Drawing.Point(99, 294)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(83, 42)
        Me.Button62.TabIndex = 11
        Me.Button62.UseVisualStyleBackColor = True
        '
        'Button63
        '
        Me.Button63.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button63.Location = New System.Drawing.Point(188, 294)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(83, 42)
        Me.Button63.TabIndex = 12
        Me.Button63.UseVisualStyleBackColor = True
        '
        'Button64
        '
        Me.Button64.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button64.Location = New System.Drawing.Point(277, 294)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(83, 42)
        Me.Button64.TabIndex = 13
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Button65
        '
        Me.Button65.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button65.Location = New System.Drawing.Point(366, 294)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(83, 42)
        Me.Button65.TabIndex = 14
        Me.Button65.UseVisualStyleBackColor = True
        '
        'Button66
        '
        Me.Button66.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button66.Location = New System.Drawing.Point(455, 294)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(83, 42)
        Me.Button66.TabIndex = 15
        Me.Button66.UseVisualStyleBackColor = True
        '
        'Button67
        '
        Me.Button67.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button67.Location = New System.Drawing.Point(544, 294)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(83, 42)
        Me.Button67.TabIndex = 16
        Me.Button67.UseVisualStyleBackColor = True
        '
        'Button68
        '
        Me.Button68.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button68.Location = New System.Drawing.Point(633, 294)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(83, 42)
        Me.Button68.TabIndex = 17
        Me.Button68.UseVisualStyleBackColor = True
        '
        'Button69
        '
        Me.Button69.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button69.Location = New System.Drawing.Point(722, 294)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(83, 42)
        Me.Button69.TabIndex = 18
        Me.Button69.UseVisualStyleBackColor = True
        '
        'Button70
        '
        Me.Button70.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button70.Location = New System.Drawing.Point(811, 294)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(83, 42)
        Me.Button70.TabIndex = 19
        Me.Button70.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(2, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(912, 518)
        Me.TabControl1.TabIndex = 20
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button11)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.Button21)
        Me.TabPage1.Controls.Add(Me.Button12)
        Me.TabPage1.Controls.Add(Me.Button4)
        Me.TabPage1.Controls.Add(Me.Button22)
        Me.TabPage1.Controls.Add(Me.Button80)
        Me.TabPage1.Controls.Add(Me.Button75)
        Me.TabPage1.Controls.Add(Me.Button79)
        Me.TabPage1.Controls.Add(Me.Button74)
        Me.TabPage1.Controls.Add(Me.Button78)
        Me.TabPage1.Controls.Add(Me.Button73)
        Me.TabPage1.Controls.Add(Me.Button77)
        Me.TabPage1.Controls.Add(Me.Button72)
        Me.TabPage1.Controls.Add(Me.Button76)
        Me.TabPage1.Controls.Add(Me.Button100)
        Me.TabPage1.Controls.Add(Me.Button99)
        Me.TabPage1.Controls.Add(Me.Button98)
        Me.TabPage1.Controls.Add(Me.Button97)
        Me.TabPage1.Controls.Add(Me.Button96)
        Me.TabPage1.Controls.Add(Me.Button95)
        Me.TabPage1.Controls.Add(Me.Button94)
        Me.TabPage1.Controls.Add(Me.Button93)
        Me.TabPage1.Controls.Add(Me.Button92)
        Me.TabPage1.Controls.Add(Me.Button91)
        Me.TabPage1.Controls.Add(Me.Button90)
        Me.TabPage1.Controls.Add(Me.Button89)
        Me.TabPage1.Controls.Add(Me.Button88)
        Me.TabPage1.Controls.Add(Me.Button87)
        Me.TabPage1.Controls.Add(Me.Button86)
        Me.TabPage1.Controls.Add(Me.Button85)
        Me.TabPage1.Controls.Add(Me.Button84)
        Me.TabPage1.Controls.Add(Me.Button83)
        Me.TabPage1.Controls.Add(Me.Button82)
        Me.TabPage1.Controls.Add(Me.Button81)
        Me.TabPage1.Controls.Add(Me.Button71)
        Me.TabPage1.Controls.Add(Me.Button70)
        Me.TabPage1.Controls.Add(Me.Button13)
        Me.TabPage1.Controls.Add(Me.Button60)
        Me.TabPage1.Controls.Add(Me.Button5)
        Me.TabPage1.Controls.Add(Me.Button50)
        Me.TabPage1.Controls.Add(Me.Button23)
        Me.TabPage1.Controls.Add(Me.Button40)
        Me.TabPage1.Controls.Add(Me.Button14)
        Me.TabPage1.Controls.Add(Me.Button30)
        Me.TabPage1.Controls.Add(Me.Button24)
        Me.TabPage1.Controls.Add(Me.Button20)
        Me.TabPage1.Controls.Add(Me.Button69)
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button59)
        Me.TabPage1.Controls.Add(Me.Button10)
        Me.TabPage1.Controls.Add(Me.Button15)
        Me.TabPage1.Controls.Add(Me.Button25)
        Me.TabPage1.Controls.Add(Me.Button7)
        Me.TabPage1.Controls.Add(Me.Button16)
        Me.TabPage1.Controls.Add(Me.Button49)
        Me.TabPage1.Controls.Add(Me.Button26)
        Me.TabPage1.Controls.Add(Me.Button39)
        Me.TabPage1.Controls.Add(Me.Button68)
        Me.TabPage1.Controls.Add(Me.Button17)
        Me.TabPage1.Controls.Add(Me.Button58)
        Me.TabPage1.Controls.Add(Me.Button27)
        Me.TabPage1.Controls.Add(Me.Button8)
        Me.TabPage1.Controls.Add(Me.Button18)
        Me.TabPage1.Controls.Add(Me.Button28)
        Me.TabPage1.Controls.Add(Me.Button9)
        Me.TabPage1.Controls.Add(Me.Button19)
        Me.TabPage1.Controls.Add(Me.Button29)
        Me.TabPage1.Controls.Add(Me.Button31)
        Me.TabPage1.Controls.Add(Me.Button67)
        Me.TabPage1.Controls.Add(Me.Button41)
        Me.TabPage1.Controls.Add(Me.Button57)
        Me.TabPage1.Controls.Add(Me.Button48)
        Me.TabPage1.Controls.Add(Me.Button32)
        Me.TabPage1.Controls.Add(Me.Button38)
        Me.TabPage1.Controls.Add(Me.Button42)
        Me.TabPage1.Controls.Add(Me.Button33)
        Me.TabPage1.Controls.Add(Me.Button43)
        Me.TabPage1.Controls.Add(Me.Button34)
        Me.TabPage1.Controls.Add(Me.Button44)
        Me.TabPage1.Controls.Add(Me.Button66)
        Me.TabPage1.Controls.Add(Me.Button35)
        Me.TabPage1.Controls.Add(Me.Button56)
        Me.TabPage1.Controls.Add(Me.Button45)
        Me.TabPage1.Controls.Add(Me.Button36)
        Me.TabPage1.Controls.Add(Me.Button46)
        Me.TabPage1.Controls.Add(Me.Button37)
        Me.TabPage1.Controls.Add(Me.Button47)
        Me.TabPage1.Controls.Add(Me.Button51)
        Me.TabPage1.Controls.Add(Me.Button61)
        Me.TabPage1.Controls.Add(Me.Button52)
        Me.TabPage1.Controls.Add(Me.Button62)
        Me.TabPage1.Controls.Add(Me.Button53)
        Me.TabPage1.Controls.Add(Me.Button63)
        Me.TabPage1.Controls.Add(Me.Button54)
        Me.TabPage1.Controls.Add(Me.Button64)
        Me.TabPage1.Controls.Add(Me.Button65)
        Me.TabPage1.Controls.Add(Me.Button55)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(904, 492)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "开关1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button80
        '
        Me.Button80.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button80.Location = New System.Drawing.Point(811, 342)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(83, 42)
        Me.Button80.TabIndex = 19
        Me.Button80.UseVisualStyleBackColor = True
        '
        'Button75
        '
        Me.Button75.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button75.Location = New System.Drawing.Point(366, 342)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(83, 42)
        Me.Button75.TabIndex = 19
        Me.Button75.UseVisualStyleBackColor = True
        '
        'Button79
        '
        Me.Button79.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button79.Location = New System.Drawing.Point(722, 342)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(83, 42)
        Me.Button79.TabIndex = 19
        Me.Button79.UseVisualStyleBackColor = True
        '
        'Button74
        '
        Me.Button74.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button74.Location = New System.Drawing.Point(277, 342)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(83, 42)
        Me.Button74.TabIndex = 19
        Me.Button74.UseVisualStyleBackColor = True
        '
        'Button78
        '
        Me.Button78.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button78.Location = New System.Drawing.Point(633, 342)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(83, 42)
        Me.Button78.TabIndex = 19
        Me.Button78.UseVisualStyleBackColor = True
        '
        'Button73
        '
        Me.Button73.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button73.Location = New System.Drawing.Point(188, 342)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(83, 42)
        Me.Button73.TabIndex = 19
        Me.Button73.UseVisualStyleBackColor = True
        '
        'Button77
        '
        Me.Button77.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button77.Location = New System.Drawing.Point(544, 342)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(83, 42)
        Me.Button77.TabIndex = 19
        Me.Button77.UseVisualStyleBackColor = True
        '
        'Button72
        '
        Me.Button72.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button72.Location = New System.Drawing.Point(99, 342)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(83, 42)
        Me.Button72.TabIndex = 19
        Me.Button72.UseVisualStyleBackColor = True
        '
        'Button76
        '
        Me.Button76.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button76.Location = New System.Drawing.Point(455, 342)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(83, 42)
        Me.Button76.TabIndex = 19
        Me.Button76.UseVisualStyleBackColor = True
        '
        'Button100
        '
        Me.Button100.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button100.Location = New System.Drawing.Point(811, 438)
        Me.Button100.Name = "Button100"
        Me.Button100.Size = New System.Drawing.Size(83, 42)
        Me.Button100.TabIndex = 19
        Me.Button100.UseVisualStyleBackColor = True
        '
        'Button99
        '
        Me.Button99.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button99.Location = New System.Drawing.Point(722, 438)
        Me.Button99.Name = "Button99"
        Me.Button99.Size = New System.Drawing.Size(83, 42)
        Me.Button99.TabIndex = 19
        Me.Button99.UseVisualStyleBackColor = True
        '
        'Button98
        '
        Me.Button98.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button98.Location = New System.Drawing.Point(633, 438)
        Me.Button98.Name = "Button98"
        Me.Button98.Size = New System.Drawing.Size(83, 42)
        Me.Button98.TabIndex = 19
        Me.Button98.UseVisualStyleBackColor = True
        '
        'Button97
        '
        Me.Button97.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button97.Location = New System.Drawing.Point(544, 438)
        Me.Button97.Name = "Button97"
        Me.Button97.Size = New System.Drawing.Size(83, 42)
        Me.Button97.TabIndex = 19
        Me.Button97.UseVisualStyleBackColor = True
        '
        'Button96
        '
        Me.Button96.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button96.Location = New System.Drawing.Point(455, 438)
        Me.Button96.Name = "Button96"
        Me.Button96.Size = New System.Drawing.Size(83, 42)
        Me.Button96.TabIndex = 19
        Me.Button96.UseVisualStyleBackColor = True
        '
        'Button95
        '
        Me.Button95.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button95.Location = New System.Drawing.Point(366, 438)
        Me.Button95.Name = "Button95"
        Me.Button95.Size = New System.Drawing.Size(83, 42)
        Me.Button95.TabIndex = 19
        Me.Button95.UseVisualStyleBackColor = True
        '
        'Button94
        '
        Me.Button94.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button94.Location = New System.Drawing.Point(277, 438)
        Me.Button94.Name = "Button94"
        Me.Button94.Size = New System.Drawing.Size(83, 42)
        Me.Button94.TabIndex = 19
        Me.Button94.UseVisualStyleBackColor = True
        '
        'Button93
        '
        Me.Button93.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button93.Location = New System.Drawing.Point(188, 438)
        Me.Button93.Name = "Button93"
        Me.Button93.Size = New System.Drawing.Size(83, 42)
        Me.Button93.TabIndex = 19
        Me.Button93.UseVisualStyleBackColor = True
        '
        'Button92
        '
        Me.Button92.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button92.Location = New System.Drawing.Point(99, 438)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(83, 42)
        Me.Button92.TabIndex = 19
        Me.Button92.UseVisualStyleBackColor = True
        '
        'Button91
        '
        Me.Button91.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button91.Location = New System.Drawing.Point(10, 438)
        Me.Button91.Name = "Button91"
        Me.Button91.Size = New System.Drawing.Size(83, 42)
        Me.Button91.TabIndex = 19
        Me.Button91.UseVisualStyleBackColor = True
        '
        'Button90
        '
        Me.Button90.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button90.Location = New System.Drawing.Point(811, 390)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(83, 42)
        Me.Button90.TabIndex = 19
        Me.Button90.UseVisualStyleBackColor = True
        '
        'Button89
        '
        Me.Button89.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button89.Location = New System.Drawing.Point(722, 390)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(83, 42)
        Me.Button89.TabIndex = 19
        Me.Button89.UseVisualStyleBackColor = True
        '
        'Button88
        '
        Me.Button88.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button88.Location = New System.Drawing.Point(633, 390)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(83, 42)
        Me.Button88.TabIndex = 19
        Me.Button88.UseVisualStyleBackColor = True
        '
        'Button87
        '
        Me.Button87.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button87.Location = New System.Drawing.Point(544, 390)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(83, 42)
        Me.Button87.TabIndex = 19
        Me.Button87.UseVisualStyleBackColor = True
        '
        'Button86
        '
        Me.Button86.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button86.Location = New System.Drawing.Point(455, 390)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(83, 42)
        Me.Button86.TabIndex = 19
        Me.Button86.UseVisualStyleBackColor = True
        '
        'Button85
        '
        Me.Button85.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button85.Location = New System.Drawing.Point(366, 390)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(83, 42)
        Me.Button85.TabIndex = 19
        Me.Button85.UseVisualStyleBackColor = True
        '
        'Button84
        '
        Me.Button84.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button84.Location = New System.Drawing.Point(277, 390)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(83, 42)
        Me.Button84.TabIndex = 19
        Me.Button84.UseVisualStyleBackColor = True
        '
        'Button83
        '
        Me.Button83.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button83.Location = New System.Drawing.Point(188, 390)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(83, 42)
        Me.Button83.TabIndex = 19
        Me.Button83.UseVisualStyleBackColor = True
        '
        'Button82
        '
        Me.Button82.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button82.Location = New System.Drawing.Point(99, 390)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(83, 42)
        Me.Button82.TabIndex = 19
        Me.Button82.UseVisualStyleBackColor = True
        '
        'Button81
        '
        Me.Button81.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button81.Location = New System.Drawing.Point(10, 390)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(83, 42)
        Me.Button81.TabIndex = 19
        Me.Button81.UseVisualStyleBackColor = True
        '
        'Button71
        '
        Me.Button71.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button71.Location = New System.Drawing.Point(10, 342)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(83, 42)
        Me.Button71.TabIndex = 19
        Me.Button71.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button110)
        Me.TabPage2.Controls.Add(Me.Button105)
        Me.TabPage2.Controls.Add(Me.Button109)
        Me.TabPage2.Controls.Add(Me.Button104)
        Me.TabPage2.Controls.Add(Me.Button108)
        Me.TabPage2.Controls.Add(Me.Button103)
        Me.TabPage2.Controls.Add(Me.Button107)
        Me.TabPage2.Controls.Add(Me.Button102)
        Me.TabPage2.Controls.Add(Me.Button106)
        Me.TabPage2.Controls.Add(Me.Button149)
        Me.TabPage2.Controls.Add(Me.Button148)
        Me.TabPage2.Controls.Add(Me.Button147)
        Me.TabPage2.Controls.Add(Me.Button146)
        Me.TabPage2.Controls.Add(Me.Button145)
        Me.TabPage2.Controls.Add(Me.Button144)
        Me.TabPage2.Controls.Add(Me.Button143)
        Me.TabPage2.Controls.Add(Me.Button142)
        Me.TabPage2.Controls.Add(Me.Button141)
        Me.TabPage2.Controls.Add(Me.Button140)
        Me.TabPage2.Controls.Add(Me.Button139)
        Me.TabPage2.Controls.Add(Me.Button138)
        Me.TabPage2.Controls.Add(Me.Button137)
        Me.TabPage2.Controls.Add(Me.Button136)
        Me.TabPage2.Controls.Add(Me.Button135)
        Me.TabPage2.Controls.Add(Me.Button134)
        Me.TabPage2.Controls.Add(Me.Button133)
        Me.TabPage2.Controls.Add(Me.Button132)
        Me.TabPage2.Controls.Add(Me.Button131)
        Me.TabPage2.Controls.Add(Me.Button130)
        Me.TabPage2.Controls.Add(Me.Button129)
        Me.TabPage2.Controls.Add(Me.Button128)
        Me.TabPage2.Controls.Add(Me.Button127)
        Me.TabPage2.Controls.Add(Me.Button126)
        Me.TabPage2.Controls.Add(Me.Button125)
        Me.TabPage2.Controls.Add(Me.Button124)
        Me.TabPage2.Controls.Add(Me.Button123)
        Me.TabPage2.Controls.Add(Me.Button122)
        Me.TabPage2.Controls.Add(Me.Button121)
        Me.TabPage2.Controls.Add(Me.Button120)
        Me.TabPage2.Controls.Add(Me.Button119)
        Me.TabPage2.Controls.Add(Me.Button118)
        Me.TabPage2.Controls.Add(Me.Button117)
        Me.TabPage2.Controls.Add(Me.Button116)
        Me.TabPage2.Controls.Add(Me.Button115)
        Me.TabPage2.Controls.Add(Me.Button114)
        Me.TabPage2.Controls.Add(Me.Button113)
        Me.TabPage2.Controls.Add(Me.Button112)
        Me.TabPage2.Controls.Add(Me.Button111)
        Me.TabPage2.Controls.Add(Me.Button101)
        Me.TabPage2.Controls.Add(Me.Button190)
        Me.TabPage2.Controls.Add(Me.Button189)
        Me.TabPage2.Controls.Add(Me.Button188)
        Me.TabPage2.Controls.Add(Me.Button187)
        Me.TabPage2.Controls.Add(Me.Button186)
        Me.TabPage2.Controls.Add(Me.Button185)
        Me.TabPage2.Controls.Add(Me.Button184)
        Me.TabPage2.Controls.Add(Me.Button183)
        Me.TabPage2.Controls.Add(Me.Button182)
        Me.TabPage2.Controls.Add(Me.Button181)
        Me.TabPage2.Controls.Add(Me.Button180)
        Me.TabPage2.Controls.Add(Me.Button179)
        Me.TabPage2.Controls.Add(Me.Button178)
        Me.TabPage2.Controls.Add(Me.Button177)
        Me.TabPage2.Controls.Add(Me.Button176)
        Me.TabPage2.Controls.Add(Me.Button175)
        Me.TabPage2.Controls.Add(Me.Button174)
        Me.TabPage2.Controls.Add(Me.Button173)
        Me.TabPage2.Controls.Add(Me.Button172)
        Me.TabPage2.Controls.Add(Me.Button171)
        Me.TabPage2.Controls.Add(Me.Button170)
        Me.TabPage2.Controls.Add(Me.Button169)
        Me.TabPage2.Controls.Add(Me.Button168)
        Me.TabPage2.Controls.Add(Me.Button167)
        Me.TabPage2.Controls.Add(Me.Button166)
        Me.TabPage2.Controls.Add(Me.Button165)
        Me.TabPage2.Controls.Add(Me.Button164)
        Me.TabPage2.Controls.Add(Me.Button163)
        Me.TabPage2.Controls.Add(Me.Button162)
        Me.TabPage2.Controls.Add(Me.Button161)
        Me.TabPage2.Controls.Add(Me.Button160)
        Me.TabPage2.Controls.Add(Me.Button159)
        Me.TabPage2.Controls.Add(Me.Button158)
        Me.TabPage2.Controls.Add(Me.Button157)
        Me.TabPage2.Controls.Add(Me.Button156)
        Me.TabPage2.Controls.Add(Me.Button155)
        Me.TabPage2.Controls.Add(Me.Button154)
        Me.TabPage2.Controls.Add(Me.Button153)
        Me.TabPage2.Controls.Add(Me.Button152)
        Me.TabPage2.Controls.Add(Me.Button151)
        Me.TabPage2.Controls.Add(Me.Button150)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(904, 492)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "开关2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button110
        '
        Me.Button110.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button110.Location = New System.Drawing.Point(805, 13)
        Me.Button110.Name = "Button110"
        Me.Button110.Size = New System.Drawing.Size(83, 42)
        Me.Button110.TabIndex = 20
        Me.Button110.UseVisualStyleBackColor = True
        '
        'Button105
        '
        Me.Button105.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button105.Location = New System.Drawing.Point(360, 13)
        Me.Button105.Name = "Button105"
        Me.Button105.Size = New System.Drawing.Size(83, 42)
        Me.Button105.TabIndex = 20
        Me.Button105.UseVisualStyleBackColor = True
        '
        'Button109
        '
        Me.Button109.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button109.Location = New System.Drawing.Point(716, 13)
        Me.Button109.Name = "Button109"
        Me.Button109.Size = New System.Drawing.Size(83, 42)
        Me.Button109.TabIndex = 20
        Me.Button109.UseVisualStyleBackColor = True
        '
        'Button104
        '
        Me.Button104.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button104.Location = New System.Drawing.Point(271, 16)
        Me.Button104.Name = "Button104"
        Me.Button104.Size = New System.Drawing.Size(83, 42)
        Me.Button104.TabIndex = 20
        Me.Button104.UseVisualStyleBackColor = True
        '
        'Button108
        '
        Me.Button108.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button108.Location = New System.Drawing.Point(627, 13)
        Me.Button108.Name = "Button108"
        Me.Button108.Size = New System.Drawing.Size(83, 42)
        Me.Button108.TabIndex = 20
        Me.Button108.UseVisualStyleBackColor = True
        '
        'Button103
        '
        Me.Button103.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button103.Location = New System.Drawing.Point(182, 16)
        Me.Button103.Name = "Button103"
        Me.Button103.Size = New System.Drawing.Size(83, 42)
        Me.Button103.TabIndex = 20
        Me.Button103.UseVisualStyleBackColor = True
        '
        'Button107
        '
        Me.Button107.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button107.Location = New System.Drawing.Point(538, 13)
        Me.Button107.Name = "Button107"
        Me.Button107.Size = New System.Drawing.Size(83, 42)
        Me.Button107.TabIndex = 20
        Me.Button107.UseVisualStyleBackColor = True
        '
        'Button102
        '
        Me.Button102.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button102.Location = New System.Drawing.Point(93, 16)
        Me.Button102.Name = "Button102"
        Me.Button102.Size = New System.Drawing.Size(83, 42)
        Me.Button102.TabIndex = 20
        Me.Button102.UseVisualStyleBackColor = True
        '
        'Button106
        '
        Me.Button106.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button106.Location = New System.Drawing.Point(449, 13)
        Me.Button106.Name = "Button106"
        Me.Button106.Size = New System.Drawing.Size(83, 42)
        Me.Button106.TabIndex = 20
        Me.Button106.UseVisualStyleBackColor = True
        '
        'Button149
        '
        Me.Button149.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button149.Location = New System.Drawing.Point(716, 208)
        Me.Button149.Name = "Button149"
        Me.Button149.Size = New System.Drawing.Size(83, 42)
        Me.Button149.TabIndex = 20
        Me.Button149.UseVisualStyleBackColor = True
        '
        'Button148
        '
        Me.Button148.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button148.Location = New System.Drawing.Point(627, 208)
        Me.Button148.Name = "Button148"
        Me.Button148.Size = New System.Drawing.Size(83, 42)
        Me.Button148.TabIndex = 20
        Me.Button148.UseVisualStyleBackColor = True
        '
        'Button147
        '
        Me.Button147.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button147.Location = New System.Drawing.Point(538, 208)
        Me.Button147.Name = "Button147"
        Me.Button147.Size = New System.Drawing.Size(83, 42)
        Me.Button147.TabIndex = 20
        Me.Button147.UseVisualStyleBackColor = True
        '
        'Button146
        '
        Me.Button146.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button146.Location = New System.Drawing.Point(449, 208)
        Me.Button146.Name = "Button146"
        Me.Button146.Size = New System.Drawing.Size(83, 42)
        Me.Button146.TabIndex = 20
        Me.Button146.UseVisualStyleBackColor = True
        '
        'Button145
        '
        Me.Button145.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button145.Location = New System.Drawing.Point(360, 208)
        Me.Button145.Name = "Button145"
        Me.Button145.Size = New System.Drawing.Size(83, 42)
        Me.Button145.TabIndex = 20
        Me.Button145.UseVisualStyleBackColor = True
        '
        'Button144
        '
        Me.Button144.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button144.Location = New System.Drawing.Point(271, 208)
        Me.Button144.Name = "Button144"
        Me.Button144.Size = New System.Drawing.Size(83, 42)
        Me.Button144.TabIndex = 20
        Me.Button144.UseVisualStyleBackColor = True
        '
        'Button143
        '
        Me.Button143.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button143.Location = New System.Drawing.Point(182, 208)
        Me.Button143.Name = "Button143"
        Me.Button143.Size = New System.Drawing.Size(83, 42)
        Me.Button143.TabIndex = 20
        Me.Button143.UseVisualStyleBackColor = True
        '
        'Button142
        '
        Me.Button142.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button142.Location = New System.Drawing.Point(93, 208)
        Me.Button142.Name = "Button142"
        Me.Button142.Size = New System.Drawing.Size(83, 42)
        Me.Button142.TabIndex = 20
        Me.Button142.UseVisualStyleBackColor = True
        '
        'Button141
        '
        Me.Button141.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button141.Location = New System.Drawing.Point(4, 208)
        Me.Button141.Name = "Button141"
        Me.Button141.Size = New System.Drawing.Size(83, 42)
        Me.Button141.TabIndex = 20
        Me.Button141.UseVisualStyleBackColor = True
        '
        'Button140
        '
        Me.Button140.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button140.Location = New System.Drawing.Point(805, 160)
        Me.Button140.Name = "Button140"
        Me.Button140.Size = New System.Drawing.Size(83, 42)
        Me.Button140.TabIndex = 20
        Me.Button140.UseVisualStyleBackColor = True
        '
        'Button139
        '
        Me.Button139.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button139.Location = New System.Drawing.Point(716, 160)
        Me.Button139.Name = "Button139"
        Me.Button139.Size = New System.Drawing.Size(83, 42)
        Me.Button139.TabIndex = 20
        Me.Button139.UseVisualStyleBackColor = True
        '
        'Button138
        '
        Me.Button138.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button138.Location = New System.Drawing.Point(627, 160)
        Me.Button138.Name = "Button138"
        Me.Button138.Size = New System.Drawing.Size(83, 42)
        Me.Button138.TabIndex = 20
        Me.Button138.UseVisualStyleBackColor = True
        '
        'Button137
        '
        Me.Button137.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button137.Location = New System.Drawing.Point(538, 160)
        Me.Button137.Name = "Button137"
        Me.Button137.Size = New System.Drawing.Size(83, 42)
        Me.Button137.TabIndex = 20
        Me.Button137.UseVisualStyleBackColor = True
        '
        'Button136
        '
        Me.Button136.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button136.Location = New System.Drawing.Point(449, 160)
        Me.Button136.Name = "Button136"
        Me.Button136.Size = New System.Drawing.Size(83, 42)
        Me.Button136.TabIndex = 20
        Me.Button136.UseVisualStyleBackColor = True
        '
        'Button135
        '
        Me.Button135.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button135.Location = New System.Drawing.Point(360, 160)
        Me.Button135.Name = "Button135"
        Me.Button135.Size = New System.Drawing.Size(83, 42)
        Me.Button135.TabIndex = 20
        Me.Button135.UseVisualStyleBackColor = True
        '
        'Button134
        '
        Me.Button134.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button134.Location = New System.Drawing.Point(271, 160)
        Me.Button134.Name = "Button134"
        Me.Button134.Size = New System.Drawing.Size(83, 42)
        Me.Button134.TabIndex = 20
        Me.Button134.UseVisualStyleBackColor = True
        '
        'Button133
        '
        Me.Button133.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button133.Location = New System.Drawing.Point(182, 160)
        Me.Button133.Name = "Button133"
        Me.Button133.Size = New System.Drawing.Size(83, 42)
        Me.Button133.TabIndex = 20
        Me.Button133.UseVisualStyleBackColor = True
        '
        'Button132
        '
        Me.Button132.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button132.Location = New System.Drawing.Point(93, 160)
        Me.Button132.Name = "Button132"
        Me.Button132.Size = New System.Drawing.Size(83, 42)
        Me.Button132.TabIndex = 20
        Me.Button132.UseVisualStyleBackColor = True
        '
        'Button131
        '
        Me.Button131.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button131.Location = New System.Drawing.Point(4, 160)
        Me.Button131.Name = "Button131"
        Me.Button131.Size = New System.Drawing.Size(83, 42)
        Me.Button131.TabIndex = 20
        Me.Button131.UseVisualStyleBackColor = True
        '
        'Button130
        '
        Me.Button130.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button130.Location = New System.Drawing.Point(805, 112)
        Me.Button130.Name = "Button130"
        Me.Button130.Size = New System.Drawing.Size(83, 42)
        Me.Button130.TabIndex = 20
        Me.Button130.UseVisualStyleBackColor = True
        '
        'Button129
        '
        Me.Button129.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button129.Location = New System.Drawing.Point(716, 112)
        Me.Button129.Name = "Button129"
        Me.Button129.Size = New System.Drawing.Size(83, 42)
        Me.Button129.TabIndex = 20
        Me.Button129.UseVisualStyleBackColor = True
        '
        'Button128
        '
        Me.Button128.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button128.Location = New System.Drawing.Point(627, 112)
        Me.Button128.Name = "Button128"
        Me.Button128.Size = New System.Drawing.Size(83, 42)
        Me.Button128.TabIndex = 20
        Me.Button128.UseVisualStyleBackColor = True
        '
        'Button127
        '
        Me.Button127.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button127.Location = New System.Drawing.Point(538, 112)
        Me.Button127.Name = "Button127"
        Me.Button127.Size = New System.Drawing.Size(83, 42)
        Me.Button127.TabIndex = 20
        Me.Button127.UseVisualStyleBackColor = True
        '
        'Button126
        '
        Me.Button126.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button126.Location = New System.Drawing.Point(449, 112)
        Me.Button126.Name = "Button126"
        Me.Button126.Size = New System.Drawing.Size(83, 42)
        Me.Button126.TabIndex = 20
        Me.Button126.UseVisualStyleBackColor = True
        '
        'Button125
        '
        Me.Button125.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button125.Location = New System.Drawing.Point(360, 112)
        Me.Button125.Name = "Button125"
        Me.Button125.Size = New System.Drawing.Size(83, 42)
        Me.Button125.TabIndex = 20
        Me.Button125.UseVisualStyleBackColor = True
        '
        'Button124
        '
        Me.Button124.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button124.Location = New System.Drawing.Point(271, 112)
        Me.Button124.Name = "Button124"
        Me.Button124.Size = New System.Drawing.Size(83, 42)
        Me.Button124.TabIndex = 20
        Me.Button124.UseVisualStyleBackColor = True
        '
        'Button123
        '
        Me.Button123.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button123.Location = New System.Drawing.Point(182, 112)
        Me.Button123.Name = "Button123"
        Me.Button123.Size = New System.Drawing.Size(83, 42)
        Me.Button123.TabIndex = 20
        Me.Button123.UseVisualStyleBackColor = True
        '
        'Button122
        '
        Me.Button122.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button122.Location = New System.Drawing.Point(93, 112)
        Me.Button122.Name = "Button122"
        Me.Button122.Size = New System.Drawing.Size(83, 42)
        Me.Button122.TabIndex = 20
        Me.Button122.UseVisualStyleBackColor = True
        '
        'Button121
        '
        Me.Button121.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button121.Location = New System.Drawing.Point(4, 112)
        Me.Button121.Name = "Button121"
        Me.Button121.Size = New System.Drawing.Size(83, 42)
        Me.Button121.TabIndex = 20
        Me.Button121.UseVisualStyleBackColor = True
        '
        'Button120
        '
        Me.Button120.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button120.Location = New System.Drawing.Point(805, 64)
        Me.Button120.Name = "Button120"
        Me.Button120.Size = New System.Drawing.Size(83, 42)
        Me.Button120.TabIndex = 20
        Me.Button120.UseVisualStyleBackColor = True
        '
        'Button119
        '
        Me.Button119.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button119.Location = New System.Drawing.Point(716, 64)
        Me.Button119.Name = "Button119"
        Me.Button119.Size = New System.Drawing.Size(83, 42)
        Me.Button119.TabIndex = 20
        Me.Button119.UseVisualStyleBackColor = True
        '
        'Button118
        '
        Me.Button118.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button118.Location = New System.Drawing.Point(627, 64)
        Me.Button118.Name = "Button118"
        Me.Button118.Size = New System.Drawing.Size(83, 42)
        Me.Button118.TabIndex = 20
        Me.Button118.UseVisualStyleBackColor = True
        '
        'Button117
        '
        Me.Button117.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button117.Location = New System.Drawing.Point(538, 64)
        Me.Button117.Name = "Button117"
        Me.Button117.Size = New System.Drawing.Size(83, 42)
        Me.Button117.TabIndex = 20
        Me.Button117.UseVisualStyleBackColor = True
        '
        'Button116
        '
        Me.Button116.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button116.Location = New System.Drawing.Point(449, 64)
        Me.Button116.Name = "Button116"
        Me.Button116.Size = New System.Drawing.Size(83, 42)
        Me.Button116.TabIndex = 20
        Me.Button116.UseVisualStyleBackColor = True
        '
        'Button115
        '
        Me.Button115.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button115.Location = New System.Drawing.Point(360, 64)
        Me.Button115.Name = "Button115"
        Me.Button115.Size = New System.Drawing.Size(83, 42)
        Me.Button115.TabIndex = 20
        Me.Button115.UseVisualStyleBackColor = True
        '
        'Button114
        '
        Me.Button114.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button114.Location = New System.Drawing.Point(271, 64)
        Me.Button114.Name = "Button114"
        Me.Button114.Size = New System.Drawing.Size(83, 42)
        Me.Button114.TabIndex = 20
        Me.Button114.UseVisualStyleBackColor = True
        '
        'Button113
        '
        Me.Button113.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button113.Location = New System.Drawing.Point(182, 64)
        Me.Button113.Name = "Button113"
        Me.Button113.Size = New System.Drawing.Size(83, 42)
        Me.Button113.TabIndex = 20
        Me.Button113.UseVisualStyleBackColor = True
        '
        'Button112
        '
        Me.Button112.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button112.Location = New System.Drawing.Point(93, 64)
        Me.Button112.Name = "Button112"
        Me.Button112.Size = New System.Drawing.Size(83, 42)
        Me.Button112.TabIndex = 20
        Me.Button112.UseVisualStyleBackColor = True
        '
        'Button111
        '
        Me.Button111.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button111.Location = New System.Drawing.Point(4, 64)
        Me.Button111.Name = "Button111"
        Me.Button111.Size = New System.Drawing.Size(83, 42)
        Me.Button111.TabIndex = 20
        Me.Button111.UseVisualStyleBackColor = True
        '
        'Button101
        '
        Me.Button101.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button101.Location = New System.Drawing.Point(6, 16)
        Me.Button101.Name = "Button101"
        Me.Button101.Size = New System.Drawing.Size(83, 42)
        Me.Button101.TabIndex = 20
        Me.Button101.UseVisualStyleBackColor = True
        '
        'Button190
        '
        Me.Button190.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button190.Location = New System.Drawing.Point(805, 400)
        Me.Button190.Name = "Button190"
        Me.Button190.Size = New System.Drawing.Size(83, 42)
        Me.Button190.TabIndex = 20
        Me.Button190.UseVisualStyleBackColor = True
        '
        'Button189
        '
        Me.Button189.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button189.Location = New System.Drawing.Point(716, 400)
        Me.Button189.Name = "Button189"
        Me.Button189.Size = New System.Drawing.Size(83, 42)
        Me.Button189.TabIndex = 20
        Me.Button189.UseVisualStyleBackColor = True
        '
        'Button188
        '
        Me.Button188.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button188.Location = New System.Drawing.Point(627, 400)
        Me.Button188.Name = "Button188"
        Me.Button188.Size = New System.Drawing.Size(83, 42)
        Me.Button188.TabIndex = 20
        Me.Button188.UseVisualStyleBackColor = True
        '
        'Button187
        '
        Me.Button187.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button187.Location = New System.Drawing.Point(538, 400)
        Me.Button187.Name = "Button187"
        Me.Button187.Size = New System.Drawing.Size(83, 42)
        Me.Button187.TabIndex = 20
        Me.Button187.UseVisualStyleBackColor = True
        '
        'Button186
        '
        Me.Button186.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button186.Location = New System.Drawing.Point(449, 400)
        Me.Button186.Name = "Button186"
        Me.Button186.Size = New System.Drawing.Size(83, 42)
        Me.Button186.TabIndex = 20
        Me.Button186.UseVisualStyleBackColor = True
        '
        'Button185
        '
        Me.Button185.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button185.Location = New System.Drawing.Point(360, 400)
        Me.Button185.Name = "Button185"
        Me.Button185.Size = New System.Drawing.Size(83, 42)
        Me.Button185.TabIndex = 20
        Me.Button185.UseVisualStyleBackColor = True
        '
        'Button184
        '
        Me.Button184.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button184.Location = New System.Drawing.Point(271, 400)
        Me.Button184.Name = "Button184"
        Me.Button184.Size = New System.Drawing.Size(83, 42)
        Me.Button184.TabIndex = 20
        Me.Button184.UseVisualStyleBackColor = True
        '
        'Button183
        '
        Me.Button183.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button183.Location = New System.Drawing.Point(182, 400)
        Me.Button183.Name = "Button183"
        Me.Button183.Size = New System.Drawing.Size(83, 42)
        Me.Button183.TabIndex = 20
        Me.Button183.UseVisualStyleBackColor = True
        '
        'Button182
        '
        Me.Button182.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button182.Location = New System.Drawing.Point(93, 400)
        Me.Button182.Name = "Button182"
        Me.Button182.Size = New System.Drawing.Size(83, 42)
        Me.Button182.TabIndex = 20
        Me.Button182.UseVisualStyleBackColor = True
        '
        'Button181
        '
        Me.Button181.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button181.Location = New System.Drawing.Point(6, 400)
        Me.Button181.Name = "Button181"
        Me.Button181.Size = New System.Drawing.Size(83, 42)
        Me.Button181.TabIndex = 20
        Me.Button181.UseVisualStyleBackColor = True
        '
        'Button180
        '
        Me.Button180.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button180.Location = New System.Drawing.Point(805, 352)
        Me.Button180.Name = "Button180"
        Me.Button180.Size = New System.Drawing.Size(83, 42)
        Me.Button180.TabIndex = 20
        Me.Button180.UseVisualStyleBackColor = True
        '
        'Button179
        '
        Me.Button179.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button179.Location = New System.Drawing.Point(716, 352)
        Me.Button179.Name = "Button179"
        Me.Button179.Size = New System.Drawing.Size(83, 42)
        Me.Button179.TabIndex = 20
        Me.Button179.UseVisualStyleBackColor = True
        '
        'Button178
        '
        Me.Button178.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button178.Location = New System.Drawing.Point(627, 352)
        Me.Button178.Name = "Button178"
        Me.Button178.Size = New System.Drawing.Size(83, 42)
        Me.Button178.TabIndex = 20
        Me.Button178.UseVisualStyleBackColor = True
        '
        'Button177
        '
        Me.Button177.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button177.Location = New System.Drawing.Point(538, 352)
        Me.Button177.Name = "Button177"
        Me.Button177.Size = New System.Drawing.Size(83, 42)
        Me.Button177.TabIndex = 20
        Me.Button177.UseVisualStyleBackColor = True
        '
        'Button176
        '
        Me.Button176.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button176.Location = New System.Drawing.Point(449, 352)
        Me.Button176.Name = "Button176"
        Me.Button176.Size = New System.Drawing.Size(83, 42)
        Me.Button176.TabIndex = 20
        Me.Button176.UseVisualStyleBackColor = True
        '
        'Button175
        '
        Me.Button175.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button175.Location = New System.Drawing.Point(360, 352)
        Me.Button175.Name = "Button175"
        Me.Button175.Size = New System.Drawing.Size(83, 42)
        Me.Button175.TabIndex = 20
        Me.Button175.UseVisualStyleBackColor = True
        '
        'Button174
        '
        Me.Button174.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button174.Location = New System.Drawing.Point(271, 352)
        Me.Button174.Name = "Button174"
        Me.Button174.Size = New System.Drawing.Size(83, 42)
        Me.Button174.TabIndex = 20
        Me.Button174.UseVisualStyleBackColor = True
        '
        'Button173
        '
        Me.Button173.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button173.Location = New System.Drawing.Point(182, 352)
        Me.Button173.Name = "Button173"
        Me.Button173.Size = New System.Drawing.Size(83, 42)
        Me.Button173.TabIndex = 20
        Me.Button173.UseVisualStyleBackColor = True
        '
        'Button172
        '
        Me.Button172.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button172.Location = New System.Drawing.Point(95, 352)
        Me.Button172.Name = "Button172"
        Me.Button172.Size = New System.Drawing.Size(83, 42)
        Me.Button172.TabIndex = 20
        Me.Button172.UseVisualStyleBackColor = True
        '
        'Button171
        '
        Me.Button171.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button171.Location = New System.Drawing.Point(6, 352)
        Me.Button171.Name = "Button171"
        Me.Button171.Size = New System.Drawing.Size(83, 42)
        Me.Button171.TabIndex = 20
        Me.Button171.UseVisualStyleBackColor = True
        '
        'Button170
        '
        Me.Button170.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button170.Location = New System.Drawing.Point(805, 304)
        Me.Button170.Name = "Button170"
        Me.Button170.Size = New System.Drawing.Size(83, 42)
        Me.Button170.TabIndex = 20
        Me.Button170.UseVisualStyleBackColor = True
        '
        'Button169
        '
        Me.Button169.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button169.Location = New System.Drawing.Point(716, 304)
        Me.Button169.Name = "Button169"
        Me.Button169.Size = New System.Drawing.Size(83, 42)
        Me.Button169.TabIndex = 20
        Me.Button169.UseVisualStyleBackColor = True
        '
        'Button168
        '
        Me.Button168.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button168.Location = New System.Drawing.Point(627, 304)
        Me.Button168.Name = "Button168"
        Me.Button168.Size = New System.Drawing.Size(83, 42)
        Me.Button168.TabIndex = 20
        Me.Button168.UseVisualStyleBackColor = True
        '
        'Button167
        '
        Me.Button167.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button167.Location = New System.Drawing.Point(538, 304)
        Me.Button167.Name = "Button167"
        Me.Button167.Size = New System.Drawing.Size(83, 42)
        Me.Button167.TabIndex = 20
        Me.Button167.UseVisualStyleBackColor = True
        '
        'Button166
        '
        Me.Button166.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button166.Location = New System.Drawing.Point(449, 304)
        Me.Button166.Name = "Button166"
        Me.Button166.Size = New System.Drawing.Size(83, 42)
        Me.Button166.TabIndex = 20
        Me.Button166.UseVisualStyleBackColor = True
        '
        'Button165
        '
        Me.Button165.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button165.Location = New System.Drawing.Point(360, 304)
        Me.Button165.Name = "Button165"
        Me.Button165.Size = New System.Drawing.Size(83, 42)
        Me.Button165.TabIndex = 20
        Me.Button165.UseVisualStyleBackColor = True
        '
        'Button164
        '
        Me.Button164.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button164.Location = New System.Drawing.Point(271, 304)
        Me.Button164.Name = "Button164"
        Me.Button164.Size = New System.Drawing.Size(83, 42)
        Me.Button164.TabIndex = 20
        Me.Button164.UseVisualStyleBackColor = True
        '
        'Button163
        '
        Me.Button163.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button163.Location = New System.Drawing.Point(182, 304)
        Me.Button163.Name = "Button163"
        Me.Button163.Size = New System.Drawing.Size(83, 42)
        Me.Button163.TabIndex = 20
        Me.Button163.UseVisualStyleBackColor = True
        '
        'Button162
        '
        Me.Button162.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button162.Location = New System.Drawing.Point(93, 304)
        Me.Button162.Name = "Button162"
        Me.Button162.Size = New System.Drawing.Size(83, 42)
        Me.Button162.TabIndex = 20
        Me.Button162.UseVisualStyleBackColor = True
        '
        'Button161
        '
        Me.Button161.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button161.Location = New System.Drawing.Point(4, 304)
        Me.Button161.Name = "Button161"
        Me.Button161.Size = New System.Drawing.Size(83, 42)
        Me.Button161.TabIndex = 20
        Me.Button161.UseVisualStyleBackColor = True
        '
        'Button160
        '
        Me.Button160.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button160.Location = New System.Drawing.Point(805, 256)
        Me.Button160.Name = "Button160"
        Me.Button160.Size = New System.Drawing.Size(83, 42)
        Me.Button160.TabIndex = 20
        Me.Button160.UseVisualStyleBackColor = True
        '
        'Button159
        '
        Me.Button159.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button159.Location = New System.Drawing.Point(716, 256)
        Me.Button159.Name = "Button159"
        Me.Button159.Size = New System.Drawing.Size(83, 42)
        Me.Button159.TabIndex = 20
        Me.Button159.UseVisualStyleBackColor = True
        '
        'Button158
        '
        Me.Button158.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button158.Location = New System.Drawing.Point(627, 256)
        Me.Button158.Name = "Button158"
        Me.Button158.Size = New System.Drawing.Size(83, 42)
        Me.Button158.TabIndex = 20
        Me.Button158.UseVisualStyleBackColor = True
        '
        'Button157
        '
        Me.Button157.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button157.Location = New System.Drawing.Point(538, 256)
        Me.Button157.Name = "Button157"
        Me.Button157.Size = New System.Drawing.Size(83, 42)
        Me.Button157.TabIndex = 20
        Me.Button157.UseVisualStyleBackColor = True
        '
        'Button156
        '
        Me.Button156.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button156.Location = New System.Drawing.Point(449, 256)
        Me.Button156.Name = "Button156"
        Me.Button156.Size = New System.Drawing.Size(83, 42)
        Me.Button156.TabIndex = 20
        Me.Button156.UseVisualStyleBackColor = True
        '
        'Button155
        '
        Me.Button155.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button155.Location = New System.Drawing.Point(360, 256)
        Me.Button155.Name = "Button155"
        Me.Button155.Size = New System.Drawing.Size(83, 42)
        Me.Button155.TabIndex = 20
        Me.Button155.UseVisualStyleBackColor = True
        '
        'Button154
        '
        Me.Button154.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button154.Location = New System.Drawing.Point(271, 256)
        Me.Button154.Name = "Button154"
        Me.Button154.Size = New System.Drawing.Size(83, 42)
        Me.Button154.TabIndex = 20
        Me.Button154.UseVisualStyleBackColor = True
        '
        'Button153
        '
        Me.Button153.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button153.Location = New System.Drawing.Point(182, 256)
        Me.Button153.Name = "Button153"
        Me.Button153.Size = New System.Drawing.Size(83, 42)
        Me.Button153.TabIndex = 20
        Me.Button153.UseVisualStyleBackColor = True
        '
        'Button152
        '
        Me.Button152.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button152.Location = New System.Drawing.Point(93, 256)
        Me.Button152.Name = "Button152"
        Me.Button152.Size = New System.Drawing.Size(83, 42)
        Me.Button152.TabIndex = 20
        Me.Button152.UseVisualStyleBackColor = True
        '
        'Button151
        '
        Me.Button151.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button151.Location = New System.Drawing.Point(4, 256)
        Me.Button151.Name = "Button151"
        Me.Button151.Size = New System.Drawing.Size(83, 42)
        Me.Button151.TabIndex = 20
        Me.Button151.UseVisualStyleBackColor = True
        '
        'Button150
        '
        Me.Button150.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button150.Location = New System.Drawing.Point(805, 208)
        Me.Button150.Name = "Button150"
        Me.Button150.Size = New System.Drawing.Size(83, 42)
        Me.Button150.TabIndex = 20
        Me.Button150.UseVisualStyleBackColor = True
        '
        'FrmAttrFunTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 523)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.Name = "FrmAttrFunTab"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "回路功能表"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
