' Declares one part of the MDI form class: the Dispose override for designer-created components,
' the WithEvents buttons, picture boxes, menu items, timers and file dialog, and the private
' string and integer fields the rest of the class shares. No logic runs here beyond disposal; the
' fields only hold values that other parts of the class assign and read.
Imports System.Management
Imports System.Net.Sockets
Imports System.Threading
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures MyBase.Dispose always runs, so the base form still releases its
        ' resources even if disposing the component container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), and
            ' only if it was created; from a finalizer, disposing is False and managed objects are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events, and
    ''' assigning a new object to a field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents JieTuB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyTo As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents downpic As System.Windows.Forms.PictureBox
    Friend WithEvents 数据库管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 打开载入文件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fileDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents wwwipTimer1 As System.Windows.Forms.Timer
    Friend WithEvents 拓展修复 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 软件设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These menu items recur further down under the same names with a trailing 1, so each entry
    ''' exists twice as separate objects with separate Click events.
    ''' </summary>
    Friend WithEvents 条形视图ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 当天出货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 本月出货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 今年出货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全部出货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 当天入货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 本月入货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 今年入货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全部入货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' These items repeat the group above, so a change to one group's handlers does not reach the
    ''' other.
    ''' </summary>
    Friend WithEvents 条形视图ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 当天出货ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 本月出货ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 今年出货ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全部出货ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 当天入货ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 本月入货ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 今年入货ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全部入货ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' These String fields start as Nothing until some other code in the class assigns them, so
    ''' reading one earlier yields Nothing.
    ''' </summary>
    Private ServerExePath As String '服务更新EXE路径
    Private wwwServerFile As String '服务更新目录
    Private ServerIPFile As String '服务查询存储的路径
    Private NBoxFile As String '记录路径
    Private jsonFile As String '配置文件
    Private pcnameA As String '服务PCIP
    Private UPpcname As String '升级IP
    Private upFile As String '升级文件列表
    ''' <summary>
    ''' As an Integer, this starts at 0 until assigned.
    ''' </summary>
    Private webServerPid As Integer '服务的ProcssID

    Private Shdwwwpcip As String '记录跨域信息

    '记录出货回车方案选找
    Private ServerPCselect As String


    ''' <summary>
    ''' Both constants are fixed absolute folder paths set at compile time; they do not follow the
    ''' folder the program is started from.
    ''' </summary>
    Private Const PathOK As String = "E:\VS\ixvizo\ixvizo\bin\Debug"
    Private Const PathOK2 As String = "E:\VS\ixvizo\ixvizo\bin\Release"
End Class
