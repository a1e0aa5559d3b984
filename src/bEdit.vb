' Declares the controls and the class-level state for the bEdit form, and overrides Dispose so the
' form releases its designer component container before the base form tears down. The controls are
' WithEvents fields, so handlers written with Handles clauses elsewhere in the partial class
' attach to whatever control instance each field holds. The plain fields below hold settings,
' column widths, a sales multiplier and edit-mode state for the rest of the class to share; none
' is initialised here, so each starts at its type default. The Imports of Directory and Math let
' their shared members be called without qualification anywhere in this file.
Imports System.IO.Directory
Imports System.Math
Imports System.Threading
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class bEdit
    Inherits System.Windows.Forms.Form

    'Form 重写 dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures MyBase.Dispose still runs if disposing the container throws, so
        ' the form's window handle and child controls are released either way.
        Try
            ' disposing is False when the call comes from the finalizer, when other managed
            ' objects must not be touched, so the container is disposed only on the explicit path;
            ' components stays Nothing if no designer component ever needed a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means assigning a different control to one of these fields detaches Handles-bound
    ''' handlers from the old instance and attaches them to the new one, so replacing a control at
    ''' run time keeps its event wiring.
    ''' </summary>
    Friend WithEvents HuaDanHaoV As System.Windows.Forms.Label
    Friend WithEvents souHuaDiZiT As System.Windows.Forms.TextBox
    Friend WithEvents SoPBox As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SoPListTitleV As System.Windows.Forms.Label
    Friend WithEvents SoPList As System.Windows.Forms.ListBox
    Friend WithEvents songHuaDateV As System.Windows.Forms.Label
    Friend WithEvents SoDBox As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents SoDListTitleV As System.Windows.Forms.Label
    Friend WithEvents SoDList As System.Windows.Forms.ListBox
    Friend WithEvents souHuaDanWeiV As System.Windows.Forms.Label
    Friend WithEvents HuaDanHaoT As System.Windows.Forms.TextBox
    Friend WithEvents souHuaDanWeiT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents souHuaTelT As System.Windows.Forms.TextBox
    Friend WithEvents souHuaDanWeiTypeT As System.Windows.Forms.TextBox
    Friend WithEvents souHuaTelV As System.Windows.Forms.Label
    Friend WithEvents souHuaRenT As System.Windows.Forms.TextBox
    Friend WithEvents souHuaRenV As System.Windows.Forms.Label
    Friend WithEvents souHuaDanWeiTypeV As System.Windows.Forms.Label
    Friend WithEvents souHuaDiZiV As System.Windows.Forms.Label
    Friend WithEvents songHuaDateT As System.Windows.Forms.TextBox
    Friend WithEvents huadanhao2T As System.Windows.Forms.TextBox
    Friend WithEvents Save As System.Windows.Forms.Button
    Friend WithEvents songHuaRenV As System.Windows.Forms.Label
    Friend WithEvents JiSuan As System.Windows.Forms.Button
    Friend WithEvents KeFuTelV As System.Windows.Forms.Label
    Friend WithEvents zhiDanV As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GongSiNameTitleV As System.Windows.Forms.Label
    Friend WithEvents start As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DelB As System.Windows.Forms.Button
    Friend WithEvents SaveAndPrint As System.Windows.Forms.Button
    Friend WithEvents SaveAndAdd As System.Windows.Forms.Button
    Friend WithEvents title As System.Windows.Forms.ToolTip
    Friend WithEvents DanStrTitleV As System.Windows.Forms.Label
    Friend WithEvents TableBox As System.Windows.Forms.GroupBox
    Friend WithEvents YuQianKuanOldT As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents updatePin As System.Windows.Forms.CheckBox
    Friend WithEvents Label6TitleV As System.Windows.Forms.Label
    Friend WithEvents Label5TitleV As System.Windows.Forms.Label
    Friend WithEvents YuQianKuanT As System.Windows.Forms.TextBox
    Friend WithEvents YiFuKuanT As System.Windows.Forms.TextBox
    Friend WithEvents HeJiDaXieT As System.Windows.Forms.TextBox
    Friend WithEvents HeJiJinET As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1TitleV As System.Windows.Forms.Label
    Friend WithEvents Table As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents KeFuTelT As System.Windows.Forms.ComboBox
    Friend WithEvents zhiDanT As System.Windows.Forms.ComboBox
    Friend WithEvents songHuaRenT As System.Windows.Forms.ComboBox
    Friend WithEvents PageT As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents YuQianKuanT2 As System.Windows.Forms.TextBox
    Friend WithEvents YuQianKuanOldT2 As System.Windows.Forms.TextBox
    Friend WithEvents souHuaDanWeiOldT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DanQianKuanT As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxOld As System.Windows.Forms.GroupBox
    Friend WithEvents DWB As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents PuTongBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Page2T As System.Windows.Forms.ComboBox
    Friend WithEvents Table0 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can read and change these
    ''' controls directly without marshalling through Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents msgshow As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

    ''' <summary>
    ''' A bare Dim at class level declares a Private field; every String here starts as Nothing and
    ''' every number at zero until other code of the form assigns it, so code reading these fields
    ''' earlier must cope with those defaults.
    ''' </summary>
    Dim now1 As String
    Dim PrintTopBianJu As String
    Dim PrintLeftBianJu As String
    Dim YiFuKuanTo0 As String
    Dim NeiRongFont As String
    Dim NeiRongTitleFont As String
    Dim NeiRongFSize As Integer
    Dim NeiRongTitleFSize As Integer
    Dim ZheKouStyle As String
    Dim TiaoMaSetName As String
    Dim ShuLiangJS As String
    ''' <summary>
    ''' Defaults to False, so the form begins outside edit mode unless other code sets it.
    ''' </summary>
    Dim ActEdit As Boolean      '是否为编辑模式
    ''' <summary>
    ''' Defaults to 0, which is none of the listed values, until other code assigns it.
    ''' </summary>
    Dim HuaType As Integer      '1送货单  2样品单  3 所有单号
    Dim EditID As Integer       '快捷编辑时用于存储编辑的ID记录编号
    Dim ShowPinWidth As Integer
    Dim DanJiaWidth As Integer
    Dim ShuLiangWidth As Integer
    Dim ZongEWidth As Integer
    Dim BeiZhuWidth As Integer
    ''' <summary>
    ''' Declared Single, so a fractional multiplier carries binary floating-point rounding into any
    ''' value computed from it; it is 0 until assigned.
    ''' </summary>
    Dim XiaoShouBeiShu As Single     '销售倍数
    ''' <summary>
    ''' Being Const, this width is fixed when compiled and cannot be reassigned at run time, unlike
    ''' the Integer width fields above it, which start at 0.
    ''' </summary>
    Private Const XuHaoW As Integer = 5
    Dim DPage As Integer        '底部每张的行数
    Dim PPage As Integer        '顶部每张的行数
    Dim XMuNum0 As Integer      '快捷新增新行

End Class
