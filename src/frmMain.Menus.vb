' Holds the main form's menu and toolbar handlers, which each open another form, plus LoadFunTab,
' which builds the 222-entry function name table. LoadFunTab fills FunTab, copies it into FunData,
' and only then has FrmEditFunTab load it, so that form sees the finished names.
Imports System.Data.OleDb
Imports System.Management

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '功能类型  


#Region "新增"
    ''' <summary>
    ''' Each of these handlers only shows its form modelessly and returns at once.
    ''' </summary>
    Private Sub ToolStripButtonTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonTimer.Click
        FrmTimer.Show()
    End Sub

    Private Sub ToolStripButtonpassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonpassword.Click
        Frmpassword.Show()
    End Sub

    Private Sub 添加设备ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加设备ToolStripMenuItem.Click
        FrmAddDevice.Show()
    End Sub

    Private Sub 版本说明ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 版本说明ToolStripMenuItem.Click
        FrmSoftwareVersion.Show()
    End Sub

    Private Sub 其他参数设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 其他参数设置ToolStripMenuItem.Click
        FrmOtherParaSet.Show()
    End Sub

    Private Sub 映射属性表设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 映射属性表设置ToolStripMenuItem.Click
        FrmEditFunTab.Show()
    End Sub
    '加载功能表
    Private Sub LoadFunTab()
        ' Indices 0 to 9 hold scene and all-on/off commands; lamps, curtains and the master off
        ' follow from index 10.
        Dim i As Int16 = 0
        FunTab(i) = "触发场景"
        FunTab(i + 1) = "关闭场景"
        FunTab(i + 2) = "开关场景"
        FunTab(i + 3) = "调亮场景"
        FunTab(i + 4) = "调暗场景"
        FunTab(i + 5) = "全开"
        FunTab(i + 6) = "全关"
        FunTab(i + 7) = "全开/全关"
        FunTab(i + 8) = "触发开关场景"
        FunTab(i + 9) = "空"

        i = 10
        ' j runs from 0 to 188, filling indices 10 to 198 with lamps 1 to 189; index 199 is then
        ' set to "空".
        For j As Int16 = 0 To 188
            ' Because + binds tighter than &, j + 1 is added before joining: j = 0 gives "灯1" and
            ' j = 188 gives "灯189".
            FunTab(i + j) = "灯" & j + 1
        Next

        FunTab(199) = "空"

        i = 200
        ' Curtains 1 to 10 take indices 200 to 219 as open/close pairs, curtain n at 198 + 2n and
        ' 199 + 2n. Index 220 is "总关" and 221 is "空".
        FunTab(i) = "窗帘1开"
        FunTab(i + 1) = "窗帘1关"
        FunTab(i + 2) = "窗帘2开"
        FunTab(i + 3) = "窗帘2关"
        FunTab(i + 4) = "窗帘3开"
        FunTab(i + 5) = "窗帘3关"
        FunTab(i + 6) = "窗帘4开"
        FunTab(i + 7) = "窗帘4关"
        FunTab(i + 8) = "窗帘5开"
        FunTab(i + 9) = "窗帘5关"
        FunTab(i + 10) = "窗帘6开"
        FunTab(i + 11) = "窗帘6关"
        FunTab(i + 12) = "窗帘7开"
        FunTab(i + 13) = "窗帘7关"
        FunTab(i + 14) = "窗帘8开"
        FunTab(i + 15) = "窗帘8关"
        FunTab(i + 16) = "窗帘9开"
        FunTab(i + 17) = "窗帘9关"
        FunTab(i + 18) = "窗帘10开"
        FunTab(i + 19) = "窗帘10关"
        FunTab(i + 20) = "总关"
        FunTab(i + 21) = "空"


        ' Copies all 222 entries, indices 0 to 221, so both arrays need at least 222 slots.
        For i = 0 To 221
            FunData(i) = FunTab(i)
        Next
        ' Called only after the copy, so the editor form loads the complete FunData.
        FrmEditFunTab.LoadFunData()
    End Sub

    Private Sub 设置主地址ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设置主地址ToolStripMenuItem.Click
        FrmSetRcuID.Show()
    End Sub

    Private Sub 设置面板背光亮度ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设置面板背光亮度ToolStripMenuItem.Click
        FrmLEDBG.Show()
    End Sub
#End Region


End Class
