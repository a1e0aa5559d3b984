' Declares the fields of the gSetup Windows Forms form, which is marked as generated by the
' Windows Form Designer: its labels, group boxes, text boxes, combo boxes and a radio button, plus
' private strings that hold form state.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports System.Management
Imports System.Drawing.Printing
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class gSetup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is Friend WithEvents, so handlers can attach to it with Handles clauses
    ''' and other code in the same assembly can reach it; each field stays Nothing until a control
    ''' is assigned.
    ''' </summary>
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41TitleV As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PaperNameT As System.Windows.Forms.ComboBox
    Friend WithEvents TiaoMaSetNameT As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents ShuLiangJST As System.Windows.Forms.TextBox
    Friend WithEvents TableStyle88 As System.Windows.Forms.RadioButton
    Friend WithEvents helpBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents BeiZhuXHT As System.Windows.Forms.TextBox
    Friend WithEvents ZongEXHT As System.Windows.Forms.TextBox
    Friend WithEvents DanJiaXHT As System.Windows.Forms.TextBox
    Friend WithEvents ShuLiangXHT As System.Windows.Forms.TextBox
    ''' <summary>
    ''' XianMuXH1T to XianMuXH10T are ten separate fields rather than an array, so any code that
    ''' treats them as a set has to name each one.
    ''' </summary>
    Friend WithEvents XianMuXH10T As System.Windows.Forms.TextBox
    Friend WithEvents XianMuXH9T As System.Windows.Forms.TextBox
    Friend WithEvents XianMuXH8T As System.Windows.Forms.TextBox
    Friend WithEvents XianMuXH7T As System.Windows.Forms.TextBox
    Friend WithEvents XianMuXH6T As System.Windows.Forms.TextBox
    Friend WithEvents XianMuXH5T As System.Windows.Forms.TextBox
    Friend WithEvents XianMuXH4T As System.Windows.Forms.TextBox
    Friend WithEvents XianMuXH3T As System.Windows.Forms.TextBox
    Friend WithEvents XianMuXH2T As System.Windows.Forms.TextBox
    Friend WithEvents XianMuXH1T As System.Windows.Forms.TextBox
    Friend WithEvents ShowPinXHT As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents XianMuShow As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Class-level Dim makes these fields Private, and they start as Nothing, so any read before
    ''' assignment must allow for Nothing.
    ''' </summary>
    Dim LoadSeFile As String '颜色文件
    Dim SaveToFile As String '保存到文件
    ''' <summary>
    ''' Both names are Strings, since the single As clause covers every name in the list.
    ''' </summary>
    Dim ShowMsg, ShowMsg2 As String '启动和保存时提示
    Dim seMFile As String '默认模式文件
    Dim BorderStyle As String
    Dim GSiNameLeft As String
    Dim TiaoMaSetName As String
End Class
