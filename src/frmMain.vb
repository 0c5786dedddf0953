' Partial form class holding the controls and shared state for a device grid with editable columns
' and a configuration button column, plus menu items and radio buttons. It also holds two function
' tables, byte codes for configuration kinds, and two OLE DB connections to Jet database files
' with a shared command and reader. The constructor must call InitializeComponent before any
' control is used.
Imports System.Data.OleDb
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the component container
        ' throws.
        Try
            ' Components are only released on an explicit Dispose call (disposing True), not from
            ' the finalizer; the Nothing check covers a form that has no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ColumnDevType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnArea As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnCurcuit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDeviceCurcuitName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripButtonTimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents 其他参数设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 映射属性表设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents ColumnDeviceIndex As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDeviceId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDeviceNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDeviceName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnData As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnDeviceCfg As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 设置主地址ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 设置面板背光亮度ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Dim DevTypeNumber As Integer
    ''' <summary>
    ''' A VB array bound of 250 gives indices 0 to 250, so each table has 251 entries.
    ''' </summary>
    Public FunTab(250) As String
    Public FunData(250) As String
    ''' <summary>
    ''' Byte codes that name configuration kinds; they are Public so other code can share the same
    ''' values.
    ''' </summary>
    Public Const NULLCFG As Byte = 0
    Public Const AREAcfg As Byte = 2
    Public Const SCENEcfg As Byte = 3
    Public Const KEYcfg As Byte = 11
    Public Const CurcuitAttrcfg As Byte = 4
    Public Const SET_TIMER_EVT As Byte = 10
    Public Const SET_TIMER_WORK_DAY1 As Byte = 8
    ''' <summary>
    ''' Both connections are only constructed here, not opened; the relative Data Source resolves
    ''' against the process working directory.
    ''' </summary>
    Public sqlConnection As New OleDb.OleDbConnection("provider=microsoft.jet.olEDB.4.0;Data Source=Dat.mdb")
    Public sqlConnectionReg As New OleDb.OleDbConnection("provider=microsoft.jet.olEDB.4.0;Data Source=DatReg.mdb")
    Public SqlCommand As OleDbCommand
    Public DataReader As OleDbDataReader
    Dim FrameTime As Integer = 200

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
