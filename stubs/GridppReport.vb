' Stands in for the Grid++Report 6 report engine (COM library gregn6Lib) and its ActiveX viewer (Axgregn6Lib.AxGRPrintViewer):
' a plain renderer of the object model the program builds, with templates in its own UTF-8 "[section]" / key=value text format.
Imports System.Collections
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace Global.gregn6Lib

    Public Enum GRFieldType
        gftString
        gftFloat
        gftCurrency
        gftDateTime
    End Enum
    Public Enum GRParameterDataType
        gvtString
    End Enum
    Public Enum GRControlType
        gctMemoBox
        gctPictureBox
        gctSystemVarBox
    End Enum
    Public Enum GRPictureSizeMode
        gpsmStretch = 1
    End Enum
    Public Enum GRTextAlign
        gtaLeftTop
        gtaLeftMiddle
        gtaCenterMiddle
        gtaRightMiddle
    End Enum
    Public Enum GRAnchorStyles
        gasNone
    End Enum
    Public Enum GRShiftMode
        gsmShiftY = 1
    End Enum
    Public Enum GRPrintType
        gptHTML = 1
    End Enum
    Public Enum GRRepeatStyle
        gtsFirstPage = 1
    End Enum
    Public Enum GRCenterStyle
        gcsVertical = 2
        gcsBoth = 3
    End Enum
    Public Enum GRSystemVarType
        gsvColumnIndex = 1 '行号
    End Enum
    Public Enum GRColumnPrintAdaptMethod
        gapNoChange
    End Enum
    Public Enum GRPenStyle
        gppSolid
        gppDash
    End Enum
    Public Enum GRTextOrientation
        gtoVer2 = 1
    End Enum

    ''' <summary>
    ''' Base of the collections. Item(i) counts from 1. The template reader and writer use NewItem,
    ''' LastItem and KindOf.
    ''' </summary>
    Public MustInherit Class GRListBase
        Implements IEnumerable
        Friend MustOverride Function NewItem(ByVal kind As String) As Object
        Friend MustOverride Function LastItem() As Object
        Friend Overridable Function KindOf(ByVal item As Object) As String
            Return ""
        End Function
        Public MustOverride Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
    End Class

    Public Class GRList(Of T As New)
        Inherits GRListBase
        Friend ReadOnly Items As New List(Of T)
        Public Function Add() As T
            Dim item As New T
            Items.Add(item)
            Return item
        End Function
        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return Items(index - 1)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Friend Overrides Function NewItem(ByVal kind As String) As Object
            Return Add()
        End Function
        Friend Overrides Function LastItem() As Object
            Return Items(Items.Count - 1)
        End Function
        Public Overrides Function GetEnumerator() As IEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class IGRFont
        Public Property Name As String = "宋体"
        Public Property Point As Double = 9
        Public Property Bold As Boolean
        Public Property Charset As Integer = 134
        ''' <summary>The font sized in page units (unitsPerCm of them to the cm), with no transform in use.</summary>
        Friend Function ToFont(ByVal unitsPerCm As Double, ByVal scale As Double) As Font
            Return New Font(Name, CSng(Math.Max(Point * scale, 1) * 2.54 / 72 * unitsPerCm), If(Bold, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.World)
        End Function
    End Class

    Public Class IGRTextFormat
        Public Property TextAlign As GRTextAlign = GRTextAlign.gtaLeftMiddle
        Public Property HtmlTags As Boolean
        Public Property LineSpacing As Double
        Public Property TextOrientation As GRTextOrientation
    End Class

    ''' <summary>
    ''' Positions and sizes are in cm, relative to the section (or cell) that holds the control.
    ''' </summary>
    Public Class IGRControl
        Public Property Name As String = ""
        Public Property Left As Double
        Public Property Top As Double
        Public Property Width As Double = 3
        Public Property Height As Double = 0.6
        Public Property Center As GRCenterStyle
        Public Property Anchor As GRAnchorStyles
        Public Property Font As IGRFont = New IGRFont
        Public Property TextFormat As IGRTextFormat = New IGRTextFormat
        Public ReadOnly Property AsMemoBox As IGRMemoBox
            Get
                Return TryCast(Me, IGRMemoBox)
            End Get
        End Property
        Public ReadOnly Property AsPictureBox As IGRPictureBox
            Get
                Return TryCast(Me, IGRPictureBox)
            End Get
        End Property
        Public ReadOnly Property AsSystemVarBox As IGRSystemVarBox
            Get
                Return TryCast(Me, IGRSystemVarBox)
            End Get
        End Property
    End Class

    ''' <summary>AlignColumn/AlignColumnEx "(GridLeft)", "(GridRight)" or a column name stretch the box to that edge.</summary>
    Public Class IGRMemoBox
        Inherits IGRControl
        Public Property Text As String = ""
        Public Property ShrinkFontToFit As Boolean
        Public Property ShiftMode As GRShiftMode
        Public Property AlignColumn As String = ""
        Public Property AlignColumnEx As String = ""
        Public Property PrintType As GRPrintType
    End Class

    Public Class IGRPictureBox
        Inherits IGRControl
        Public Property SizeMode As GRPictureSizeMode
        Public Property ImageFile As String = ""
    End Class

    Public Class IGRSystemVarBox
        Inherits IGRControl
        Public Property SystemVar As GRSystemVarType
    End Class

    Public Class IGRControls
        Inherits GRList(Of IGRControl)
        Public Overloads Function Add(ByVal type As GRControlType) As IGRControl
            Dim c As IGRControl
            Select Case type
                Case GRControlType.gctPictureBox
                    c = New IGRPictureBox
                Case GRControlType.gctSystemVarBox
                    c = New IGRSystemVarBox
                Case Else
                    c = New IGRMemoBox
            End Select
            Items.Add(c)
            Return c
        End Function
        Friend Overrides Function NewItem(ByVal kind As String) As Object
            Return Add(CType([Enum].Parse(GetType(GRControlType), kind), GRControlType))
        End Function
        Friend Overrides Function KindOf(ByVal item As Object) As String
            If TypeOf item Is IGRPictureBox Then Return GRControlType.gctPictureBox.ToString()
            If TypeOf item Is IGRSystemVarBox Then Return GRControlType.gctSystemVarBox.ToString()
            Return GRControlType.gctMemoBox.ToString()
        End Function
    End Class

    Public Class IGRSection
        Public Property Name As String = ""
        Public Property Height As Double = 0.6
        Public Property Visible As Boolean = True
        ''' <summary>
        ''' Kept and written to templates only; no script is ever run here, whereas Grid++Report
        ''' runs a section's FormatScript as the section is formatted.
        ''' </summary>
        Public Property FormatScript As String = ""
        Public Property Controls As IGRControls = New IGRControls
    End Class
    Public Class IGRPageHeader
        Inherits IGRSection
    End Class
    Public Class IGRPageFooter
        Inherits IGRSection
    End Class
    Public Class IGRGroupHeader
        Inherits IGRSection
    End Class
    Public Class IGRGroupFooter
        Inherits IGRSection
        Public Property AppendBlankRowExclude As Boolean
    End Class
    Public Class IGRReportFooter
        Inherits IGRSection
        Public Property AppendBlankRowExclude As Boolean
        Public Property PrintAtBottom As Boolean
    End Class
    Public Class IGRReportFooters
        Inherits GRList(Of IGRReportFooter)
    End Class

    Public Class IGRColumnTitle
        Inherits IGRSection
        Public Property BackColor As Integer = &HFFFFFF
        Public Property RepeatStyle As GRRepeatStyle
    End Class
    Public Class IGRColumnContent
        Inherits IGRSection
        Public Property RowsPerPage As Integer
        Public Property AdjustRowHeight As Boolean
    End Class

    ''' <summary>Colours are OLE colours (RGB() values); -1 leaves the background unpainted.</summary>
    Public Class IGRColumnCell
        Public Property Font As IGRFont = New IGRFont
        Public Property TextFormat As IGRTextFormat = New IGRTextFormat
        Public Property BackColor As Integer = -1
        Public Property ForeColor As Integer
        Public Property ShrinkFontToFit As Boolean
    End Class
    Public Class IGRColumnTitleCell
        Inherits IGRColumnCell
        Public Property Name As String = ""
        Public Property Text As String = ""
    End Class
    Public Class IGRColumnContentCell
        Inherits IGRColumnCell
        Public Property FreeCell As Boolean
        Public Property DataField As String = ""
        Public Property Controls As IGRControls = New IGRControls
    End Class

    Public Class IGRColumn
        Public Property Name As String = ""
        Public Property Width As Double = 2
        Public Property TitleCell As IGRColumnTitleCell = New IGRColumnTitleCell
        Public Property ContentCell As IGRColumnContentCell = New IGRColumnContentCell
    End Class
    Public Class IGRColumns
        Inherits GRList(Of IGRColumn)
    End Class

    Public Class IGRField
        Public Property Name As String = ""
        Public Property Tag As String = ""
        Public Property FieldType As GRFieldType
        Public Property Format As String = ""
        ''' <summary>
        ''' Never run here: Text shows a field through Format and RTrimBlankChars alone, whereas
        ''' Grid++Report lets this script supply the display text.
        ''' </summary>
        Public Property GetDisplayTextScript As String = ""
        Public Property Length As Integer
        Public Property RTrimBlankChars As Boolean
        Public Property DBFieldName As String = ""
    End Class
    Public Class IGRFields
        Inherits GRList(Of IGRField)
    End Class

    ''' <summary>
    ''' Rows come from LoadDataFromXML (JSON text) or from QuerySQL run through OleDb when the
    ''' report is generated. Fields map to data columns by DBFieldName, else Name.
    ''' </summary>
    Public Class IGRRecordset
        Private sql As String = ""
        Friend Data As DataTable
        Public Property ConnectionString As String = ""
        Public Property Fields As IGRFields = New IGRFields
        Public Property QuerySQL As String
            Get
                Return sql
            End Get
            Set(ByVal value As String)
                sql = value
                Data = Nothing
            End Set
        End Property

        Public Sub LoadDataFromXML(ByVal DataText As String)
            Data = GRJson.ToTable(DataText)
        End Sub

        Friend Sub Fetch(ByVal reportConnection As String)
            If Data IsNot Nothing OrElse Len(sql) = 0 Then Return
            Dim ds As New DataSet
            Dim da As New System.Data.OleDb.OleDbDataAdapter(sql, New System.Data.OleDb.OleDbConnection(If(Len(ConnectionString) > 0, ConnectionString, reportConnection)))
            da.Fill(ds, "0")
            Data = ds.Tables("0")
        End Sub

        Friend ReadOnly Property RowCount As Integer
            Get
                Return If(Data Is Nothing, 0, Data.Rows.Count)
            End Get
        End Property

        Private Function Column(ByVal name As String, ByRef f As IGRField) As String
            f = Nothing
            For Each x As IGRField In Fields
                If String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase) Then f = x
            Next
            If f IsNot Nothing Then name = If(Len(f.DBFieldName) > 0, f.DBFieldName, f.Name)
            If Data Is Nothing OrElse Not Data.Columns.Contains(name) Then Return Nothing
            Return name
        End Function

        ''' <summary>The display text of a field in a row; "" for an unknown field or unmapped column.</summary>
        Friend Function Text(ByVal row As Integer, ByVal name As String) As String
            Dim f As IGRField = Nothing
            Dim col As String = Column(name, f)
            If col Is Nothing OrElse row < 0 OrElse row >= RowCount Then Return ""
            Dim v As Object = Data.Rows(row)(col)
            If IsDBNull(v) OrElse v Is Nothing Then Return ""
            Return Show(v, f)
        End Function

        Private Shared Function Show(ByVal v As Object, ByVal f As IGRField) As String
            If f Is Nothing Then Return CStr(v)
            If Len(f.Format) > 0 Then
                If f.FieldType = GRFieldType.gftDateTime AndAlso IsDate(v) Then Return Format(CDate(v), f.Format)
                If (f.FieldType = GRFieldType.gftFloat Or f.FieldType = GRFieldType.gftCurrency) AndAlso IsNumeric(v) Then Return Format(CDbl(v), f.Format)
            End If
            Return If(f.RTrimBlankChars, CStr(v).TrimEnd(), CStr(v))
        End Function
    End Class

    Public Class IGRGroup
        Public Property Name As String = ""
        Public Property Tag As String = ""
        Public Property ByFields As String = ""
        Public Property PageGroup As Boolean
        Public Property LimitsPerPage As Integer
        Public Property SortSummaryBox As String = ""
        Public Property SortAsc As Boolean
        Public Property GroupBeginScript As String = ""
        Public Property GroupEndScript As String = ""
        Public Property Header As IGRGroupHeader = New IGRGroupHeader
        Public Property Footer As IGRGroupFooter = New IGRGroupFooter
    End Class
    Public Class IGRGroups
        Inherits GRList(Of IGRGroup)
    End Class

    Public Class IGRPen
        Public Property Width As Double = 1
        Public Property Style As GRPenStyle
    End Class
    Public Class IGRBorder
        Public Property Pen As IGRPen = New IGRPen
    End Class

    ''' <summary>
    ''' One column title row, then the records (padded with blank rows to RowsPerPage when
    ''' AppendBlankRow), then the group footers after the last record. Pen widths count in
    ''' screen pixels (1/96 inch); 0 draws no line.
    ''' </summary>
    Public Class IGRDetailGrid
        Public Property Recordset As IGRRecordset = New IGRRecordset
        Public Property ColumnTitle As IGRColumnTitle = New IGRColumnTitle
        Public Property ColumnContent As IGRColumnContent = New IGRColumnContent
        Public Property Columns As IGRColumns = New IGRColumns
        Public Property Groups As IGRGroups = New IGRGroups
        ''' <summary>Kept for the template only; a group title over no columns is not drawn.</summary>
        Public Property GroupTitles As GRList(Of IGRColumnTitleCell) = New GRList(Of IGRColumnTitleCell)
        Public Property Border As IGRBorder = New IGRBorder
        Public Property RowLinePen As IGRPen = New IGRPen
        Public Property ColLinePen As IGRPen = New IGRPen
        Public Property RowLineWidth As Double = 1
        Public Property ColLineWidth As Double = 1
        Public Property CenterView As Boolean
        Public Property PrintAdaptMethod As GRColumnPrintAdaptMethod
        Public Property AppendBlankRow As Boolean

        ''' <summary>
        ''' Both column names are ignored here, so the title belongs to no columns; in Grid++Report
        ''' they set the columns the group title spans.
        ''' </summary>
        Public Function AddGroupTitle(ByVal FirstColumnName As String, ByVal LastColumnName As String) As IGRColumnTitleCell
            Return GroupTitles.Add()
        End Function
    End Class

    Public Class IGRParameter
        Public Property Name As String = ""
        Public Property Tag As String = ""
        Public Property DataType As GRParameterDataType
        Public Property Format As String = ""
        Public Property Value As String = ""
        Public Property AsString As String
            Get
                Return Value
            End Get
            Set(ByVal v As String)
                Value = v
            End Set
        End Property
    End Class
    Public Class IGRParameters
        Inherits GRList(Of IGRParameter)
    End Class

    ''' <summary>
    ''' Design* values come from the template; the others are the runtime choice (page setup
    ''' dialog or the program's [print] settings) and win when above 0. Lengths in cm;
    ''' PaperOrientation 1 portrait, 2 landscape; PaperSize/PaperSource are PaperKind/PaperSourceKind codes.
    ''' </summary>
    Public Class IGRPrinter
        Public Property DesignPaperName As String = ""
        Public Property DesignPaperSize As Integer = 9
        Public Property DesignPaperWidth As Double = 21
        Public Property DesignPaperLength As Double = 29.7
        Public Property DesignLeftMargin As Double = 1
        Public Property DesignTopMargin As Double = 1
        Public Property DesignRightMargin As Double = 1
        Public Property DesignBottomMargin As Double = 1
        Public Property PrinterName As String = ""
        Public Property PaperName As String = ""
        Public Property PaperSize As Integer
        Public Property PaperWidth As Double
        Public Property PaperLength As Double
        Public Property PaperOrientation As Integer
        Public Property PaperSource As Integer
        Public Property LeftMargin As Double
        Public Property TopMargin As Double
        Public Property RightMargin As Double
        Public Property BottomMargin As Double

        Friend Function Paper() As SizeF
            Dim w As Double = If(PaperWidth > 0, PaperWidth, DesignPaperWidth)
            Dim l As Double = If(PaperLength > 0, PaperLength, DesignPaperLength)
            If PaperOrientation = 2 Then Return New SizeF(CSng(l), CSng(w))
            Return New SizeF(CSng(w), CSng(l))
        End Function

        ''' <summary>Left, top, right, bottom margins in effect.</summary>
        Friend Function Margins() As Double()
            Return New Double() {If(LeftMargin > 0, LeftMargin, DesignLeftMargin), If(TopMargin > 0, TopMargin, DesignTopMargin),
                                 If(RightMargin > 0, RightMargin, DesignRightMargin), If(BottomMargin > 0, BottomMargin, DesignBottomMargin)}
        End Function

        Friend Sub ApplyTo(ByVal ps As PrinterSettings)
            If Len(PrinterName) > 0 Then
                ps.PrinterName = PrinterName
                If Not ps.IsValid Then ps.PrinterName = New PrinterSettings().PrinterName
            End If
            Dim s As SizeF = Paper()
            ps.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize(If(Len(PaperName) > 0, PaperName, "Custom"), CInt(s.Width / 0.0254), CInt(s.Height / 0.0254))
            ps.DefaultPageSettings.Landscape = False
            ps.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)
        End Sub

        Public Function PageSetupDialog() As Boolean
            Dim ps As New PageSettings()
            If Len(PrinterName) > 0 Then ps.PrinterSettings.PrinterName = PrinterName
            Dim s As SizeF = Paper()
            Dim m() As Double = Margins()
            If PaperOrientation = 2 Then s = New SizeF(s.Height, s.Width)
            ' not "Custom": mono's dialog would take the printer's 0-sized paper of that name
            ps.PaperSize = New System.Drawing.Printing.PaperSize(If(Len(PaperName) > 0, PaperName, "User"), CInt(s.Width / 0.0254), CInt(s.Height / 0.0254))
            ps.Landscape = (PaperOrientation = 2)
            ps.Margins = New System.Drawing.Printing.Margins(CInt(m(0) / 0.0254), CInt(m(2) / 0.0254), CInt(m(1) / 0.0254), CInt(m(3) / 0.0254))
            Using dlg As New System.Windows.Forms.PageSetupDialog
                dlg.PageSettings = ps
                dlg.PrinterSettings = ps.PrinterSettings
                If dlg.ShowDialog() <> DialogResult.OK Then Return False
            End Using
            PrinterName = ps.PrinterSettings.PrinterName
            PaperName = ps.PaperSize.PaperName
            If ps.PaperSize.Width > 0 AndAlso ps.PaperSize.Height > 0 Then
                PaperSize = ps.PaperSize.RawKind
                PaperWidth = ps.PaperSize.Width * 0.0254
                PaperLength = ps.PaperSize.Height * 0.0254
            End If
            PaperOrientation = If(ps.Landscape, 2, 1)
            PaperSource = ps.PaperSource.RawKind
            LeftMargin = ps.Margins.Left * 0.0254
            RightMargin = ps.Margins.Right * 0.0254
            TopMargin = ps.Margins.Top * 0.0254
            BottomMargin = ps.Margins.Bottom * 0.0254
            Return True
        End Function
    End Class

    ''' <summary>
    ''' The report. GridppReport (what the program creates) and IGridppReport are one class here.
    ''' </summary>
    Public Class IGridppReport
        Public Event Initialize()
        Public Event ProcessRecord()
        Public Event GroupBegin(ByVal pGroup As IGRGroup)
        Public Event SectionFormat(ByVal pSender As IGRSection)

        Public Property Title As String = ""
        Public Property PrintAsDesignPaper As Boolean = True
        Public Property ConnectionString As String = ""
        Public Property Tag As Object
        Public Property Font As IGRFont = New IGRFont
        Public Property Printer As IGRPrinter = New IGRPrinter
        Public Property PageHeader As IGRPageHeader
        Public Property PageFooter As IGRPageFooter
        Public Property DetailGrid As IGRDetailGrid
        Public Property ReportFooters As IGRReportFooters = New IGRReportFooters
        Public Property FloatControls As IGRControls = New IGRControls
        Public Property Parameters As IGRParameters = New IGRParameters

        Public Function InsertPageHeader() As IGRPageHeader
            If PageHeader Is Nothing Then PageHeader = New IGRPageHeader
            Return PageHeader
        End Function
        Public Function InsertPageFooter() As IGRPageFooter
            If PageFooter Is Nothing Then PageFooter = New IGRPageFooter
            Return PageFooter
        End Function
        Public Function InsertDetailGrid() As IGRDetailGrid
            If DetailGrid Is Nothing Then DetailGrid = New IGRDetailGrid
            Return DetailGrid
        End Function

        Public Function ColumnByName(ByVal Name As String) As IGRColumn
            If DetailGrid IsNot Nothing Then
                For Each c As IGRColumn In DetailGrid.Columns
                    If String.Equals(c.Name, Name, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
            End If
            Return Nothing
        End Function

        Public Function ControlByName(ByVal Name As String) As IGRControl
            For Each cs As IGRControls In AllControls()
                For Each c As IGRControl In cs
                    If String.Equals(c.Name, Name, StringComparison.OrdinalIgnoreCase) Then Return c
                Next
            Next
            Return Nothing
        End Function

        Public Function ParameterByName(ByVal Name As String) As IGRParameter
            For Each p As IGRParameter In Parameters
                If String.Equals(p.Name, Name, StringComparison.OrdinalIgnoreCase) Then Return p
            Next
            Return Nothing
        End Function

        Private Function AllControls() As List(Of IGRControls)
            Dim l As New List(Of IGRControls)
            If PageHeader IsNot Nothing Then l.Add(PageHeader.Controls)
            If DetailGrid IsNot Nothing Then
                For Each g As IGRGroup In DetailGrid.Groups
                    l.Add(g.Header.Controls)
                    l.Add(g.Footer.Controls)
                Next
                For Each c As IGRColumn In DetailGrid.Columns
                    l.Add(c.ContentCell.Controls)
                Next
            End If
            For Each f As IGRReportFooter In ReportFooters
                l.Add(f.Controls)
            Next
            If PageFooter IsNot Nothing Then l.Add(PageFooter.Controls)
            l.Add(FloatControls)
            Return l
        End Function

        '------------------------------------------------ template file
        ' "[Report]" holds the report's own values; every item of a collection starts a section named by
        ' its path from the report, e.g. "[PageHeader.Controls:gctMemoBox]" or
        ' "[DetailGrid.Columns.ContentCell.Controls:gctSystemVarBox]" (an item of the collection's last
        ' parent item). Keys are property paths (Font.Point=10); only values that differ from a new
        ' object's are written. Values escape \ as \\, CR as \r, LF as \n. Lines starting with ; are comments.

        Public Sub SaveToFile(ByVal FileName As String)
            Dim sb As New StringBuilder
            sb.AppendLine("; report template, stand-in format (UTF-8, [section] key=value)")
            WriteObject(sb, Me, "Report", "")
            File.WriteAllText(FileName, sb.ToString(), New UTF8Encoding(False))
        End Sub

        Private Shared Sub WriteObject(ByVal sb As StringBuilder, ByVal o As Object, ByVal header As String, ByVal path As String)
            sb.AppendLine("[" & header & "]")
            Dim lists As New List(Of KeyValuePair(Of String, GRListBase))
            WriteValues(sb, o, Activator.CreateInstance(o.GetType()), "", path, lists)
            For Each kv As KeyValuePair(Of String, GRListBase) In lists
                For Each item As Object In kv.Value
                    Dim kind As String = kv.Value.KindOf(item)
                    WriteObject(sb, item, kv.Key & If(Len(kind) > 0, ":" & kind, ""), kv.Key)
                Next
            Next
        End Sub

        Private Shared Sub WriteValues(ByVal sb As StringBuilder, ByVal o As Object, ByVal d As Object, ByVal prefix As String, ByVal path As String, ByVal lists As List(Of KeyValuePair(Of String, GRListBase)))
            For Each p As PropertyInfo In o.GetType().GetProperties()
                If p.GetIndexParameters().Length > 0 OrElse p.Name.StartsWith("As") Then Continue For
                Dim v As Object = p.GetValue(o, Nothing)
                Dim dv As Object = If(d Is Nothing, Nothing, p.GetValue(d, Nothing))
                If v Is Nothing Then Continue For
                If TypeOf v Is GRListBase Then
                    lists.Add(New KeyValuePair(Of String, GRListBase)(If(Len(path) > 0, path & ".", "") & prefix & p.Name, CType(v, GRListBase)))
                ElseIf p.PropertyType.IsClass AndAlso p.PropertyType.Namespace = GetType(IGRFont).Namespace Then
                    WriteValues(sb, v, If(dv, Activator.CreateInstance(v.GetType())), prefix & p.Name & ".", path, lists)
                ElseIf p.CanWrite AndAlso Not Object.Equals(v, dv) Then
                    Dim s As String = Convert.ToString(v, CultureInfo.InvariantCulture)
                    sb.AppendLine(prefix & p.Name & "=" & s.Replace("\", "\\").Replace(vbCr, "\r").Replace(vbLf, "\n"))
                End If
            Next
        End Sub

        ''' <summary>Replaces the whole report with the template; False if it cannot be read.</summary>
        Public Function LoadFromFile(ByVal FileName As String) As Boolean
            If Not File.Exists(FileName) Then Return False
            Dim fresh As New IGridppReport
            For Each p As PropertyInfo In GetType(IGridppReport).GetProperties()
                If p.CanWrite Then p.SetValue(Me, p.GetValue(fresh, Nothing), Nothing)
            Next
            Try
                Dim cur As Object = Me
                For Each line As String In File.ReadAllLines(FileName, Encoding.UTF8)
                    line = line.Trim()
                    If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                        cur = OpenSection(line.Substring(1, line.Length - 2))
                    ElseIf line.Contains("=") AndAlso Not line.StartsWith(";") Then
                        Dim k As Integer = line.IndexOf("="c)
                        SetValue(cur, line.Substring(0, k).Trim(), Regex.Unescape(line.Substring(k + 1)))
                    End If
                Next
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        Private Function OpenSection(ByVal spec As String) As Object
            If spec = "Report" Then Return Me
            Dim kind As String = ""
            If spec.Contains(":") Then
                kind = spec.Substring(spec.IndexOf(":"c) + 1)
                spec = spec.Substring(0, spec.IndexOf(":"c))
            End If
            Dim segs() As String = spec.Split("."c)
            Dim o As Object = Me
            For i As Integer = 0 To segs.Length - 2
                o = Member(o, segs(i))
                If TypeOf o Is GRListBase Then o = CType(o, GRListBase).LastItem()
            Next
            Return CType(Member(o, segs(segs.Length - 1)), GRListBase).NewItem(kind)
        End Function

        ''' <summary>A sub-object by property name, created if it is still Nothing.</summary>
        Private Shared Function Member(ByVal o As Object, ByVal name As String) As Object
            Dim p As PropertyInfo = o.GetType().GetProperty(name)
            Dim v As Object = p.GetValue(o, Nothing)
            If v Is Nothing Then
                v = Activator.CreateInstance(p.PropertyType)
                p.SetValue(o, v, Nothing)
            End If
            Return v
        End Function

        Private Shared Sub SetValue(ByVal o As Object, ByVal key As String, ByVal s As String)
            Dim segs() As String = key.Split("."c)
            For i As Integer = 0 To segs.Length - 2
                o = Member(o, segs(i))
            Next
            Dim p As PropertyInfo = o.GetType().GetProperty(segs(segs.Length - 1))
            Dim t As Type = p.PropertyType
            Dim v As Object
            If t.IsEnum Then
                v = [Enum].Parse(t, s)
            ElseIf t Is GetType(Object) Then
                v = s
            Else
                v = Convert.ChangeType(s, t, CultureInfo.InvariantCulture)
            End If
            p.SetValue(o, v, Nothing)
        End Sub

        '------------------------------------------------ generation: data, pages, drawing
        ' Layout works in cm from the paper's top-left corner; Dev and DrawLine turn cm into the
        ' Graphics' page units (no transforms: libgdiplus lays text out wrongly under a scale transform).
        Private ox, oy, k As Single

        Private Function Dev(ByVal r As RectangleF) As RectangleF
            Return New RectangleF(ox + r.X * k, oy + r.Y * k, r.Width * k, r.Height * k)
        End Function

        Private Sub DrawLine(ByVal g As Graphics, ByVal p As Pen, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
            g.DrawLine(p, CSng(ox + x1 * k), CSng(oy + y1 * k), CSng(ox + x2 * k), CSng(oy + y2 * k))
        End Sub

        ''' <summary>Fetches the data; raises Initialize, ProcessRecord per record and GroupBegin.</summary>
        Friend Sub Prepare()
            RaiseEvent Initialize()
            If DetailGrid Is Nothing Then Return
            Try
                DetailGrid.Recordset.Fetch(ConnectionString)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, Title)
            End Try
            ' Raised once per fetched row with no current record behind it; Grid++Report positions
            ' the recordset on each record before raising ProcessRecord, so handlers can read that
            ' record's fields.
            For r As Integer = 1 To RowCount()
                RaiseEvent ProcessRecord()
            Next
            ' Raised once per group, after all rows, for no particular group instance;
            ' Grid++Report raises GroupBegin each time a new group begins while the records are
            ' processed.
            For Each g As IGRGroup In DetailGrid.Groups
                RaiseEvent GroupBegin(g)
            Next
        End Sub

        Private Function RowCount() As Integer
            Return If(DetailGrid Is Nothing, 0, DetailGrid.Recordset.RowCount)
        End Function

        Private Shared Function Shown(ByVal s As IGRSection) As Double
            Return If(s Is Nothing OrElse Not s.Visible, 0, s.Height)
        End Function

        ''' <summary>ColumnContent.RowsPerPage, or as many rows as fit when it is 0.</summary>
        Private Function RowsPerPage() As Integer
            If DetailGrid Is Nothing Then Return 1
            If DetailGrid.ColumnContent.RowsPerPage > 0 Then Return DetailGrid.ColumnContent.RowsPerPage
            Dim m() As Double = Printer.Margins()
            Dim free As Double = Printer.Paper().Height - m(1) - m(3) - Shown(PageHeader) - Shown(PageFooter) - Shown(DetailGrid.ColumnTitle)
            For Each g As IGRGroup In DetailGrid.Groups
                free -= Shown(g.Header) + Shown(g.Footer)
            Next
            For Each f As IGRReportFooter In ReportFooters
                free -= Shown(f)
            Next
            Return Math.Max(1, CInt(Math.Floor(free / Math.Max(DetailGrid.ColumnContent.Height, 0.1))))
        End Function

        Friend Function PageCount() As Integer
            Return Math.Max(1, CInt(Math.Ceiling(RowCount() / RowsPerPage())))
        End Function

        ''' <summary>Draws one page with the paper's corner at (x, y) page units, unitsPerCm page units to the cm.</summary>
        Friend Sub DrawPage(ByVal g As Graphics, ByVal page As Integer, ByVal px As Single, ByVal py As Single, ByVal unitsPerCm As Single)
            ox = px
            oy = py
            k = unitsPerCm
            Dim paper As SizeF = Printer.Paper()
            Dim m() As Double = Printer.Margins()
            Dim x0 As Double = m(0), y As Double = m(1)
            Dim lastPage As Boolean = (page >= PageCount() - 1)
            g.FillRectangle(Brushes.White, Dev(New RectangleF(0, 0, paper.Width, paper.Height)))
            y += DrawSection(g, PageHeader, x0, y, paper.Width - m(0) - m(2), 0)
            Dim dg As IGRDetailGrid = DetailGrid
            If dg IsNot Nothing Then
                Dim rpp As Integer = RowsPerPage(), first As Integer = page * rpp
                Dim count As Integer = Math.Max(0, Math.Min(rpp, RowCount() - first))
                Dim rows As Integer = If(dg.AppendBlankRow, rpp, count)
                Dim rowH As Double = dg.ColumnContent.Height, top As Double = y
                Dim x As Double = x0
                If dg.ColumnTitle.Visible Then
                    For Each c As IGRColumn In dg.Columns
                        Dim tc As IGRColumnTitleCell = c.TitleCell
                        DrawText(g, tc.Text, tc.Font, tc.TextFormat, Rect(x, y, c.Width, dg.ColumnTitle.Height), tc.ShrinkFontToFit, If(tc.BackColor = -1, dg.ColumnTitle.BackColor, tc.BackColor), tc.ForeColor)
                        x += c.Width
                    Next
                    y += dg.ColumnTitle.Height
                End If
                ' ByFields is not used here, so all records form one group: each group header is
                ' drawn once at the top of page 0 and each footer once after the last page's rows.
                ' In Grid++Report a header and footer frame every run of equal ByFields values.
                If page = 0 Then
                    For Each gr As IGRGroup In dg.Groups
                        y += DrawSection(g, gr.Header, x0, y, GridWidth(), first)
                    Next
                End If
                Dim rowsTop As Double = y
                For r As Integer = 0 To rows - 1
                    x = x0
                    For Each c As IGRColumn In dg.Columns
                        Dim cc As IGRColumnContentCell = c.ContentCell
                        Dim text As String = ""
                        If r < count AndAlso Not cc.FreeCell Then text = dg.Recordset.Text(first + r, cc.DataField)
                        DrawText(g, text, cc.Font, cc.TextFormat, Rect(x, y, c.Width, rowH), cc.ShrinkFontToFit, cc.BackColor, cc.ForeColor)
                        If r < count AndAlso cc.FreeCell Then DrawControls(g, cc.Controls, x, y, c.Width, rowH, first + r)
                        x += c.Width
                    Next
                    y += rowH
                Next
                GridLines(g, dg, x0, top, rowsTop, rows, y)
                If lastPage Then
                    For Each gr As IGRGroup In dg.Groups
                        y += DrawSection(g, gr.Footer, x0, y, GridWidth(), 0)
                    Next
                End If
            End If
            If lastPage Then
                For Each f As IGRReportFooter In ReportFooters
                    If f.PrintAtBottom Then
                        DrawSection(g, f, x0, paper.Height - m(3) - Shown(PageFooter) - Shown(f), paper.Width - m(0) - m(2), 0)
                    Else
                        y += DrawSection(g, f, x0, y, paper.Width - m(0) - m(2), 0)
                    End If
                Next
            End If
            DrawSection(g, PageFooter, x0, paper.Height - m(3) - Shown(PageFooter), paper.Width - m(0) - m(2), 0)
            DrawControls(g, FloatControls, 0, 0, paper.Width, paper.Height, 0)
        End Sub

        Private Function GridWidth() As Double
            Dim w As Double = 0
            For Each c As IGRColumn In DetailGrid.Columns
                w += c.Width
            Next
            Return w
        End Function

        Private Shared Function Rect(ByVal x As Double, ByVal y As Double, ByVal w As Double, ByVal h As Double) As RectangleF
            Return New RectangleF(CSng(x), CSng(y), CSng(w), CSng(h))
        End Function

        Private Function MakePen(ByVal width As Double, ByVal style As GRPenStyle) As Pen
            Dim p As New Pen(Color.Black, CSng(width * 2.54 / 96) * k)
            If style = GRPenStyle.gppDash Then p.DashStyle = DashStyle.Dash
            Return p
        End Function

        Private Sub GridLines(ByVal g As Graphics, ByVal dg As IGRDetailGrid, ByVal x0 As Double, ByVal top As Double, ByVal rowsTop As Double, ByVal rows As Integer, ByVal bottom As Double)
            Dim w As Double = GridWidth()
            If dg.RowLineWidth > 0 Then
                Using p As Pen = MakePen(dg.RowLineWidth, dg.RowLinePen.Style)
                    For r As Integer = 0 To rows - 1
                        Dim ry As Double = rowsTop + r * dg.ColumnContent.Height
                        DrawLine(g, p, x0, ry, x0 + w, ry)
                    Next
                End Using
            End If
            If dg.ColLineWidth > 0 Then
                Using p As Pen = MakePen(dg.ColLineWidth, dg.ColLinePen.Style)
                    Dim x As Double = x0
                    For i As Integer = 1 To dg.Columns.Count - 1
                        x += dg.Columns(i).Width
                        DrawLine(g, p, x, top, x, bottom)
                    Next
                End Using
            End If
            If dg.Border.Pen.Width > 0 Then
                Using p As Pen = MakePen(dg.Border.Pen.Width, dg.Border.Pen.Style)
                    Dim r As RectangleF = Dev(Rect(x0, top, w, bottom - top))
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                End Using
            End If
        End Sub

        ''' <summary>Draws a visible section at (x, y) and returns the height it takes.</summary>
        Private Function DrawSection(ByVal g As Graphics, ByVal s As IGRSection, ByVal x As Double, ByVal y As Double, ByVal w As Double, ByVal row As Integer) As Double
            If Shown(s) <= 0 Then Return 0
            DrawControls(g, s.Controls, x, y, w, s.Height, row)
            Return s.Height
        End Function

        Private Sub DrawControls(ByVal g As Graphics, ByVal cs As IGRControls, ByVal x As Double, ByVal y As Double, ByVal w As Double, ByVal h As Double, ByVal row As Integer)
            For Each c As IGRControl In cs
                Dim r As RectangleF = Rect(x + c.Left, y + c.Top, c.Width, c.Height)
                If (c.Center And GRCenterStyle.gcsVertical) <> 0 Then r.Y = CSng(y + (h - c.Height) / 2)
                If c.Center = GRCenterStyle.gcsBoth Then r.X = CSng(x + (w - c.Width) / 2)
                Dim memo As IGRMemoBox = c.AsMemoBox
                If memo IsNot Nothing Then
                    Dim e As Double = ColumnEdge(memo.AlignColumn, False)
                    If Not Double.IsNaN(e) Then r.X = CSng(x + e)
                    e = ColumnEdge(memo.AlignColumnEx, True)
                    If Not Double.IsNaN(e) Then r.Width = CSng(x + e - r.X)
                    ' The text is drawn exactly as stored; field or parameter references written
                    ' in it are not replaced with values here, as Grid++Report would replace them.
                    DrawText(g, memo.Text, c.Font, c.TextFormat, r, memo.ShrinkFontToFit, -1, 0)
                ElseIf c.AsSystemVarBox IsNot Nothing Then
                    ' Every system-variable box shows row+1 here, whatever its SystemVar says. In
                    ' a free cell that is the record number: with 20 rows per page, the third row
                    ' of page index 1 gives first+r = 20+2 = 22 and shows 23. In a group header it
                    ' shows the page's first record number, and elsewhere it shows 1.
                    DrawText(g, CStr(row + 1), c.Font, c.TextFormat, r, True, -1, 0)
                ElseIf c.AsPictureBox IsNot Nothing Then
                    Try
                        Dim f As String = c.AsPictureBox.ImageFile
                        If Not File.Exists(f) Then f = f.Replace("\", "/")
                        Using img As Image = Image.FromFile(f)
                            g.DrawImage(img, Dev(r))
                        End Using
                    Catch ex As Exception
                    End Try
                End If
            Next
        End Sub

        ''' <summary>Distance from the grid's left edge to "(GridLeft)", "(GridRight)" or a column's edge; NaN if none.</summary>
        Private Function ColumnEdge(ByVal name As String, ByVal right As Boolean) As Double
            If Len(name) = 0 OrElse DetailGrid Is Nothing Then Return Double.NaN
            If name = "(GridLeft)" Then Return 0
            If name = "(GridRight)" Then Return GridWidth()
            Dim x As Double = 0
            For Each c As IGRColumn In DetailGrid.Columns
                If String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase) Then Return If(right, x + c.Width, x)
                x += c.Width
            Next
            Return Double.NaN
        End Function

        ''' <summary>
        ''' Text in a box: HtmlTags drops the tags (line breaks stay), vertical text puts one
        ''' character per line, ShrinkFontToFit makes the font smaller until the text fits.
        ''' </summary>
        Private Sub DrawText(ByVal g As Graphics, ByVal text As String, ByVal f As IGRFont, ByVal tf As IGRTextFormat, ByVal r As RectangleF, ByVal shrink As Boolean, ByVal back As Integer, ByVal fore As Integer)
            r = Dev(r)
            If back <> -1 Then
                Using b As New SolidBrush(ColorTranslator.FromOle(back))
                    g.FillRectangle(b, r)
                End Using
            End If
            r.Inflate(-0.05F * k, 0)
            If String.IsNullOrEmpty(text) OrElse r.Width <= 0 OrElse r.Height <= 0 Then Return
            If tf.HtmlTags Then
                text = Regex.Replace(text, "<br\s*/?>", vbCrLf, RegexOptions.IgnoreCase)
                text = System.Net.WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]*>", ""))
            End If
            If tf.TextOrientation = GRTextOrientation.gtoVer2 Then
                text = String.Join(vbLf, Array.ConvertAll(text.Replace(vbCr, "").Replace(vbLf, "").ToCharArray(), Function(ch As Char) ch.ToString()))
            End If
            Using sf As New StringFormat(StringFormatFlags.NoClip)
                Select Case tf.TextAlign
                    Case GRTextAlign.gtaLeftTop
                        sf.LineAlignment = StringAlignment.Near
                    Case GRTextAlign.gtaCenterMiddle
                        sf.Alignment = StringAlignment.Center
                        sf.LineAlignment = StringAlignment.Center
                    Case GRTextAlign.gtaRightMiddle
                        sf.Alignment = StringAlignment.Far
                        sf.LineAlignment = StringAlignment.Center
                    Case Else
                        sf.LineAlignment = StringAlignment.Center
                End Select
                Dim ft As Font = f.ToFont(k, 1)
                Dim scale As Double = 1
                Do While shrink AndAlso scale > 0.35
                    Dim need As SizeF = g.MeasureString(text, ft, CInt(r.Width) + 1, sf)
                    If need.Height <= r.Height * 1.05 Then Exit Do
                    scale *= 0.9
                    ft.Dispose()
                    ft = f.ToFont(k, scale)
                Loop
                ' text taller than its box grows downwards, not over what lies above
                If g.MeasureString(text, ft, CInt(r.Width) + 1, sf).Height > r.Height Then sf.LineAlignment = StringAlignment.Near
                Using b As New SolidBrush(ColorTranslator.FromOle(fore))
                    g.DrawString(text, ft, b, r, sf)
                End Using
                ft.Dispose()
            End Using
        End Sub

        '------------------------------------------------ printing
        Private Function MakeDocument() As PrintDocument
            Prepare()
            Dim doc As New PrintDocument()
            doc.DocumentName = If(Len(Title) > 0, Title, "report")
            Printer.ApplyTo(doc.PrinterSettings)
            doc.DefaultPageSettings.PaperSize = doc.PrinterSettings.DefaultPageSettings.PaperSize
            doc.DefaultPageSettings.Landscape = False
            doc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)
            Dim page As Integer = 0
            AddHandler doc.BeginPrint, Sub(s As Object, e As PrintEventArgs) page = 0
            AddHandler doc.PrintPage,
                Sub(s As Object, e As PrintPageEventArgs)
                    ' libgdiplus misplaces text in a printer's page units, so the page is drawn as on
                    ' screen, into a 300 dpi picture that goes onto the paper.
                    Dim paper As SizeF = Printer.Paper()
                    Using bmp As New Bitmap(CInt(paper.Width / 2.54 * 300), CInt(paper.Height / 2.54 * 300))
                        bmp.SetResolution(300, 300)
                        Using bg As Graphics = Graphics.FromImage(bmp)
                            bg.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
                            DrawPage(bg, page, 0, 0, 300 / 2.54F)
                        End Using
                        e.Graphics.PageUnit = GraphicsUnit.Display
                        e.Graphics.DrawImage(bmp, New RectangleF(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY, paper.Width / 2.54F * 100, paper.Height / 2.54F * 100))
                    End Using
                    page += 1
                    e.HasMorePages = page < PageCount()
                End Sub
            Return doc
        End Function

        Public Sub Print(ByVal ShowPrintDialog As Boolean)
            Using doc As PrintDocument = MakeDocument()
                If ShowPrintDialog Then
                    Using dlg As New PrintDialog()
                        dlg.Document = doc
                        dlg.AllowSomePages = False
                        If dlg.ShowDialog() <> DialogResult.OK Then Return
                    End Using
                End If
                doc.Print()
            End Using
        End Sub

        Public Sub PrintPreview(ByVal ShowModal As Boolean)
            Dim dlg As New PrintPreviewDialog()
            dlg.Document = MakeDocument()
            dlg.Width = 900
            dlg.Height = 700
            If ShowModal Then
                dlg.ShowDialog()
                dlg.Dispose()
            Else
                dlg.Show()
            End If
        End Sub
    End Class

    Public Class GridppReport
        Inherits IGridppReport
    End Class

    ''' <summary>
    ''' Reads the JSON handed to LoadDataFromXML, e.g. {"table":[{"col":"val",...},...]}. Every object
    ''' that holds plain values is one row; nested arrays and objects are searched for more rows.
    ''' Single quotes and bare words are taken too.
    ''' </summary>
    Friend Class GRJson
        Private s As String
        Private i As Integer

        Friend Shared Function ToTable(ByVal text As String) As DataTable
            Dim t As New DataTable("0")
            Dim rows As New List(Of Dictionary(Of String, Object))
            Try
                Dim j As New GRJson
                j.s = If(text, "")
                Collect(j.Value(), rows)
            Catch ex As Exception
            End Try
            For Each r As Dictionary(Of String, Object) In rows
                For Each k As String In r.Keys
                    If Not t.Columns.Contains(k) Then t.Columns.Add(k, GetType(String))
                Next
            Next
            For Each r As Dictionary(Of String, Object) In rows
                Dim dr As DataRow = t.NewRow()
                For Each kv As KeyValuePair(Of String, Object) In r
                    dr(kv.Key) = kv.Value
                Next
                t.Rows.Add(dr)
            Next
            Return t
        End Function

        Private Shared Sub Collect(ByVal v As Object, ByVal rows As List(Of Dictionary(Of String, Object)))
            If TypeOf v Is List(Of Object) Then
                For Each x As Object In CType(v, List(Of Object))
                    Collect(x, rows)
                Next
            ElseIf TypeOf v Is Dictionary(Of String, Object) Then
                Dim row As New Dictionary(Of String, Object)
                For Each kv As KeyValuePair(Of String, Object) In CType(v, Dictionary(Of String, Object))
                    If TypeOf kv.Value Is String Then row(kv.Key) = kv.Value Else Collect(kv.Value, rows)
                Next
                If row.Count > 0 Then rows.Add(row)
            End If
        End Sub

        Private Sub SkipBlank()
            While i < s.Length AndAlso Char.IsWhiteSpace(s(i))
                i += 1
            End While
        End Sub

        Private Function Value() As Object
            SkipBlank()
            If i >= s.Length Then Return ""
            Dim c As Char = s(i)
            If c = "{"c OrElse c = "["c Then
                Dim close As Char = If(c = "{"c, "}"c, "]"c)
                Dim d As New Dictionary(Of String, Object)
                Dim l As New List(Of Object)
                i += 1
                Do
                    SkipBlank()
                    If i >= s.Length Then Exit Do
                    If s(i) = close Then
                        i += 1
                        Exit Do
                    End If
                    If s(i) = ","c Then
                        i += 1
                        Continue Do
                    End If
                    If c = "["c Then
                        l.Add(Value())
                    Else
                        Dim k As String = CStr(Value())
                        SkipBlank()
                        If i < s.Length AndAlso s(i) = ":"c Then i += 1
                        d(k) = Value()
                    End If
                Loop
                If c = "{"c Then Return d
                Return l
            ElseIf c = """"c OrElse c = "'"c Then
                Dim sb As New StringBuilder
                i += 1
                While i < s.Length AndAlso s(i) <> c
                    If s(i) = "\"c AndAlso i + 1 < s.Length Then
                        i += 1
                        Select Case s(i)
                            Case "n"c : sb.Append(vbLf)
                            Case "r"c : sb.Append(vbCr)
                            Case "t"c : sb.Append(vbTab)
                            Case "u"c
                                sb.Append(ChrW(Convert.ToInt32(s.Substring(i + 1, 4), 16)))
                                i += 4
                            Case Else : sb.Append(s(i))
                        End Select
                    Else
                        sb.Append(s(i))
                    End If
                    i += 1
                End While
                i += 1
                Return sb.ToString()
            End If
            Dim st As Integer = i
            While i < s.Length AndAlso ",:}]".IndexOf(s(i)) < 0
                i += 1
            End While
            If i = st Then i += 1
            Dim w As String = s.Substring(st, i - st).Trim()
            Return If(w = "null", "", w)
        End Function
    End Class

End Namespace

Namespace Global.Axgregn6Lib

    ''' <summary>
    ''' The viewer: a scrolling panel that shows the report's pages one under the other. (mono's
    ''' AxHost cannot create a window, so this is a plain control with the members the designer sets.)
    ''' </summary>
    Public Class AxGRPrintViewer
        Inherits Panel
        Implements ISupportInitialize

        Private Const Gap As Integer = 12
        Private pages As Integer

        Public Property OcxState As AxHost.State
        Public Property Report As gregn6Lib.IGridppReport

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.DimGray
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub Start()
            pages = 0
            If Report IsNot Nothing Then
                Report.Prepare()
                pages = Report.PageCount()
            End If
            Dim s As Size = PagePixels()
            AutoScrollMinSize = New Size(s.Width + 2 * Gap, pages * (s.Height + Gap) + Gap)
            Invalidate()
        End Sub

        Public Sub [Stop]()
            pages = 0
            AutoScrollMinSize = Size.Empty
            Invalidate()
        End Sub

        Private Function PagePixels() As Size
            If Report Is Nothing Then Return Size.Empty
            Dim p As SizeF = Report.Printer.Paper()
            Return New Size(CInt(p.Width / 2.54 * 96), CInt(p.Height / 2.54 * 96))
        End Function

        Protected Overrides Sub OnScroll(ByVal se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If pages = 0 OrElse Report Is Nothing Then Return
            Dim g As Graphics = e.Graphics
            Dim s As Size = PagePixels()
            Dim x As Integer = Math.Max(Gap, (ClientSize.Width - s.Width) \ 2) + AutoScrollPosition.X
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            For p As Integer = 0 To pages - 1
                Dim y As Integer = Gap + p * (s.Height + Gap) + AutoScrollPosition.Y
                If y > ClientSize.Height OrElse y + s.Height < 0 Then Continue For
                g.SetClip(New Rectangle(x, y, s.Width, s.Height))
                Report.DrawPage(g, p, x, y, 96 / 2.54F)
                g.ResetClip()
            Next
        End Sub
    End Class

End Namespace
