' Stand-in for DevExpress.XtraReports.UI: XtraReport, its bands and controls, and the Print and
' ShowPreview extensions. A report here is a text report: LoadLayout reads a layout file in the
' plain XML form below (not the maker's .repx form), CreateDocument fills the layout's ODBC data
' adapter, keeps the rows that FilterString accepts (CriteriaFilter.vb) and renders text pages
' into the PrintingSystem, which PrintControl shows and Print writes to a file (Printing.vb).
'
' The layout form (also in LAYOUT.md):
'   <Report PaperKind="A4" Landscape="false" Margins="50,50,50,50">
'     <DataSource Member="LPENJUALAN">SELECT * FROM LPENJUALAN ORDER BY SORT1, NO_FAKTUR</DataSource>
'     <Band Kind="ReportHeader">
'       <Label Name="NamaPerusahaan" Width="80" Align="Center"/>
'       <Label Text="LAPORAN PENJUALAN" Width="80" Align="Center"/>
'     </Band>
'     <Band Kind="PageHeader"><Line><Label Text="Faktur" Width="15"/><Label Text="Nama" Width="30"/></Line></Band>
'     <Band Kind="GroupHeader" Field="NO_FAKTUR"><Field Column="NO_FAKTUR"/></Band>
'     <Band Kind="Detail">
'       <Line><Field Column="NAMA" Width="46"/><Field Column="TOTAL" Format="n0" Width="12" Align="Right"/></Line>
'       <Line Name="sSN"><Label Text="SN:" Width="4"/><Field Column="SN"/></Line>
'     </Band>
'     <Band Kind="GroupFooter" Field="NO_FAKTUR"><Line><Label Width="46"/><Sum Column="TOTAL" Format="n0" Width="12" Align="Right"/></Line></Band>
'     <Band Kind="ReportFooter"><Line><Label Text="Total" Width="46"/><Sum Column="TOTAL" Format="n0" Width="12" Align="Right"/></Line></Band>
'     <Band Kind="PageFooter"><PageInfo Format="Hal {0} / {1}" Width="58" Align="Right"/></Band>
'   </Report>
' Report: PaperKind (a System.Drawing.Printing.PaperKind name; Letter when absent; Custom takes
'   PageWidth and PageHeight), Landscape, Margins "left,right,top,bottom"; sizes in hundredths of
'   an inch (default margins 100). A page holds (page height - top - bottom margin) / 16.67 lines.
' DataSource: the SELECT, run through ODBC; Member names the table (DataMember); Connection is
'   optional, as the program sets "DSN=..." itself. Rows keep the query's order; groups need it.
' Band: Kind is a BandKind name; Visible; Height (hundredths of an inch,
'   default 16.67 a line); Field on GroupHeader/GroupFooter lists the grouping columns (comma
'   separated). Group headers nest in the order written; a GroupFooter closes the GroupHeader of
'   the same Field. ReportHeader/Footer print once (the report header above the first page
'   header); PageHeader/Footer on every page.
' A band holds lines: <Line> holds cells from left to right, parted by one space; a cell written
'   directly in the band is a line of its own. Cells: Label (Text), Field (Column), Sum (Column,
'   Func = Sum, Count, Avg, Min or Max), PageInfo (Format with {0} page, {1} pages). Each has
'   Name, Width (characters; absent keeps the text's length), Align (Left, Center, Right), Format
'   (a .NET format: "n0", "dd/MM/yyyy", or "{0:n2} IDR"), Visible. Line breaks in a text make
'   the line taller. A Field outside Detail shows the first row of its group (header) or the last
'   (footer); a Sum totals its group, the page (page bands) or the whole report (other bands).
' Receipts: the program sets PageHeight from the ReportHeader, GroupHeader, ReportFooter and
'   Detail heights, so their layouts have those four bands, Margins="0,0,0,0", no page bands.
Imports System.Data.Common
Imports System.Drawing.Printing
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI

    Public Enum BandKind
        ReportHeader
        PageHeader
        GroupHeader
        Detail
        GroupFooter
        ReportFooter
        PageFooter
    End Enum

    ''' <summary>A line or a cell of a band (Label, Field, Sum, PageInfo or Line).</summary>
    Partial Public Class XRControl
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
        Friend Kind As String
        Friend Column As String
        Friend Format As String
        Friend Func As String
        Friend Width As Integer
        Friend Align As String
        Friend ReadOnly Controls As New List(Of XRControl)
    End Class

    Partial Public Class Band
        Public Property Kind As BandKind
        Public Property HeightF As Single
        Public Property Visible As Boolean = True
        Friend GroupFields As String = ""
        Friend ReadOnly Controls As New List(Of XRControl)
    End Class

    Partial Public Class BandCollection
        Inherits System.Collections.ObjectModel.Collection(Of Band)

        ''' <summary>The first band of that kind, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(kind As BandKind) As Band
            Get
                Return Me.FirstOrDefault(Function(b) b.Kind = kind)
            End Get
        End Property
    End Class

    Partial Public Class XRWatermark
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property ImageTransparency As Integer
    End Class

    Partial Public Class XtraReport
        Inherits System.ComponentModel.Component

        Private paper As PaperKind = PaperKind.Letter
        Private height As Integer = 1100

        Public Property Name As String = ""
        Public Property DataAdapter As Object
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public Property FilterString As String = ""
        Public Property PrinterName As String = ""
        Public Property Landscape As Boolean
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property PageWidth As Integer = 850
        Public ReadOnly Property Bands As New BandCollection
        Public ReadOnly Property Watermark As New XRWatermark
        Public ReadOnly Property PrintingSystem As New PrintingSystem

        ''' <summary>Setting a height makes the paper Custom.</summary>
        Public Property PageHeight As Integer
            Get
                Return height
            End Get
            Set(value As Integer)
                height = value
                paper = PaperKind.Custom
            End Set
        End Property

        ''' <summary>Letter, Legal, A4 and A5 set the page size; other kinds keep it.</summary>
        Public Property PaperKind As PaperKind
            Get
                Return paper
            End Get
            Set(value As PaperKind)
                Select Case value
                    Case PaperKind.Letter : PageWidth = 850 : height = 1100
                    Case PaperKind.Legal : PageWidth = 850 : height = 1400
                    Case PaperKind.A4 : PageWidth = 827 : height = 1169
                    Case PaperKind.A5 : PageWidth = 583 : height = 827
                End Select
                paper = value
            End Set
        End Property

        Public ReadOnly Property Pages As PageList
            Get
                Return PrintingSystem.Pages
            End Get
        End Property

        ''' <summary>
        ''' Reads a layout file. As on Windows, "\" parts the path and the file name's case does not
        ''' matter (the program names FPos2.repx also as FPOS2.repx).
        ''' </summary>
        Public Sub LoadLayout(fileName As String)
            Dim path = fileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
            Dim folder = IO.Path.GetDirectoryName(path)
            If Not IO.File.Exists(path) AndAlso IO.Directory.Exists(folder) Then
                path = If(IO.Directory.GetFiles(folder).FirstOrDefault(Function(f) String.Equals(IO.Path.GetFileName(f), IO.Path.GetFileName(path), StringComparison.OrdinalIgnoreCase)), path)
            End If
            Dim root = XElement.Load(path)
            Name = If(CStr(root.Attribute("Name")), IO.Path.GetFileNameWithoutExtension(path))
            PaperKind = CType([Enum].Parse(GetType(PaperKind), If(CStr(root.Attribute("PaperKind")), "Letter"), True), PaperKind)
            If root.Attribute("PageWidth") IsNot Nothing Then PageWidth = CInt(root.Attribute("PageWidth"))
            If root.Attribute("PageHeight") IsNot Nothing Then PageHeight = CInt(root.Attribute("PageHeight"))
            Landscape = If(CType(root.Attribute("Landscape"), Boolean?), False)
            Dim m = If(CStr(root.Attribute("Margins")), "100,100,100,100").Split(","c).Select(Function(s) CInt(s)).ToArray()
            Margins = New Margins(m(0), m(1), m(2), m(3))
            Dim source = root.Element("DataSource")
            DataAdapter = Nothing
            If source IsNot Nothing Then
                DataMember = If(CStr(source.Attribute("Member")), "")
                DataAdapter = New Odbc.OdbcDataAdapter(source.Value.Trim(), New Odbc.OdbcConnection(If(CStr(source.Attribute("Connection")), "")))
            End If
            Bands.Clear()
            For Each e In root.Elements("Band")
                Dim band As New Band With {
                    .Kind = CType([Enum].Parse(GetType(BandKind), CStr(e.Attribute("Kind")), True), BandKind),
                    .Visible = If(CType(e.Attribute("Visible"), Boolean?), True),
                    .GroupFields = If(CStr(e.Attribute("Field")), "")}
                band.Controls.AddRange(e.Elements().Select(AddressOf ReadControl))
                band.HeightF = If(CType(e.Attribute("Height"), Single?), band.Controls.Count * TextPages.LineHeight)
                Bands.Add(band)
            Next
        End Sub

        Private Shared Function ReadControl(e As XElement) As XRControl
            Dim c As New XRControl With {
                .Kind = e.Name.LocalName,
                .Name = If(CStr(e.Attribute("Name")), ""),
                .Text = If(CStr(e.Attribute("Text")), ""),
                .Visible = If(CType(e.Attribute("Visible"), Boolean?), True),
                .Column = If(CStr(e.Attribute("Column")), ""),
                .Format = If(CStr(e.Attribute("Format")), ""),
                .Func = If(CStr(e.Attribute("Func")), "Sum"),
                .Width = If(CType(e.Attribute("Width"), Integer?), 0),
                .Align = If(CStr(e.Attribute("Align")), "Left")}
            If Not {"Label", "Field", "Sum", "PageInfo", "Line"}.Contains(c.Kind) Then Throw New FormatException("Unknown layout element <" & c.Kind & ">")
            c.Controls.AddRange(e.Elements().Select(AddressOf ReadControl))
            Return c
        End Function

        ''' <summary>The band, line or cell of that name, or Nothing.</summary>
        Public Function FindControl(name As String, ignoreCase As Boolean) As XRControl
            Dim cmp = If(ignoreCase, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)
            Dim all = Bands.SelectMany(Function(b) b.Controls).SelectMany(Function(c) {c}.Concat(c.Controls))
            Return all.FirstOrDefault(Function(c) String.Equals(c.Name, name, cmp))
        End Function

        ''' <summary>Fills the data, filters it and renders the pages into the printing system.</summary>
        Public Sub CreateDocument()
            Dim rows = ReadRows()
            Dim blocks As New List(Of TextBlock)
            Dim all = If(rows, New List(Of DataRow))
            AddBlock(blocks, Bands(BandKind.ReportHeader), all, all.FirstOrDefault())
            Dim reportHeaderLines = If(blocks.Count > 0, blocks(0).Lines.Count, 0)
            If rows Is Nothing Then
                AddBlock(blocks, Bands(BandKind.Detail), all, Nothing)
            Else
                AddGroups(blocks, 0, rows)
            End If
            AddBlock(blocks, Bands(BandKind.ReportFooter), all, all.LastOrDefault())

            Dim pageHeader = Bands(BandKind.PageHeader), pageFooter = Bands(BandKind.PageFooter)
            Dim mark As New List(Of String)
            If Watermark.Text <> "" Then
                Dim width = Math.Max(Watermark.Text.Length, blocks.SelectMany(Function(b) b.Lines).Select(Function(l) l.Length).DefaultIfEmpty(0).Max())
                mark.Add(TextPages.Pad(Watermark.Text, width, "Center").TrimEnd())
            End If
            Dim capacity = TextPages.LinesPerPage(If(Landscape, PageWidth, height), Margins) - mark.Count -
                RenderBand(pageHeader, all, Nothing, 1, 1).Count - RenderBand(pageFooter, all, Nothing, 1, 1).Count
            Dim bodies = TextPages.Paginate(blocks, capacity)
            Dim document As New List(Of Page)
            For i = 0 To bodies.Count - 1
                Dim pageRows = bodies(i).Where(Function(b) b.Row IsNot Nothing).Select(Function(b) b.Row).Distinct().ToList()
                Dim body = bodies(i).SelectMany(Function(b) b.Lines).ToList()
                ' The report header comes above the page header of the first page.
                Dim above = If(i = 0, Math.Min(reportHeaderLines, body.Count), 0)
                document.Add(New Page(Function(n, c) mark.Concat(body.Take(above)).
                    Concat(RenderBand(pageHeader, pageRows, pageRows.FirstOrDefault(), n, c)).
                    Concat(body.Skip(above)).
                    Concat(RenderBand(pageFooter, pageRows, pageRows.LastOrDefault(), n, c)).ToList(), i + 1, bodies.Count))
            Next
            PrintingSystem.DocumentName = Name
            Pages.Replace(document)
        End Sub

        ''' <summary>The rows of DataSource (DataSet, DataTable or DataView) or else of the data adapter; Nothing without either.</summary>
        Private Function ReadRows() As List(Of DataRow)
            Dim table As DataTable = Nothing
            If TypeOf DataSource Is DataSet Then
                Dim ds = DirectCast(DataSource, DataSet)
                table = If(DataMember <> "", ds.Tables(DataMember), ds.Tables(0))
            ElseIf TypeOf DataSource Is DataTable Then
                table = DirectCast(DataSource, DataTable)
            ElseIf TypeOf DataSource Is DataView Then
                table = DirectCast(DataSource, DataView).ToTable()
            ElseIf DataAdapter IsNot Nothing Then
                Dim ds As New DataSet
                DirectCast(DataAdapter, DbDataAdapter).Fill(ds, If(DataMember <> "", DataMember, "Table"))
                table = ds.Tables(0)
            End If
            If table Is Nothing Then Return Nothing
            Return CriteriaFilter.Apply(table.Rows.Cast(Of DataRow)(), FilterString)
        End Function

        ''' <summary>Group level by level: header, the inner groups (or the details), footer.</summary>
        Private Sub AddGroups(blocks As List(Of TextBlock), level As Integer, rows As List(Of DataRow))
            Dim headers = Bands.Where(Function(b) b.Kind = BandKind.GroupHeader).ToList()
            If level = headers.Count Then
                For Each r In rows
                    AddBlock(blocks, Bands(BandKind.Detail), New List(Of DataRow) From {r}, r)
                Next
                Return
            End If
            Dim fields = headers(level).GroupFields.Split(","c).Select(Function(f) f.Trim()).Where(Function(f) f <> "").ToList()
            Dim footer = Bands.FirstOrDefault(Function(b) b.Kind = BandKind.GroupFooter AndAlso
                String.Equals(b.GroupFields.Replace(" ", ""), headers(level).GroupFields.Replace(" ", ""), StringComparison.OrdinalIgnoreCase))
            Dim i = 0
            While i < rows.Count
                Dim j = i + 1
                While j < rows.Count AndAlso fields.All(Function(f) Object.Equals(rows(i)(f), rows(j)(f)))
                    j += 1
                End While
                Dim run = rows.GetRange(i, j - i)
                AddBlock(blocks, headers(level), run, run(0))
                AddGroups(blocks, level + 1, run)
                AddBlock(blocks, footer, run, run(run.Count - 1))
                i = j
            End While
        End Sub

        Private Sub AddBlock(blocks As List(Of TextBlock), band As Band, scope As List(Of DataRow), row As DataRow)
            If band Is Nothing OrElse Not band.Visible Then Return
            Dim lines = RenderBand(band, scope, row, 0, 0)
            If lines.Count > 0 Then blocks.Add(New TextBlock(lines, If(band.Kind = BandKind.Detail, row, Nothing)))
        End Sub

        Private Shared Function RenderBand(band As Band, scope As List(Of DataRow), row As DataRow, page As Integer, pageCount As Integer) As List(Of String)
            Dim lines As New List(Of String)
            If band Is Nothing OrElse Not band.Visible Then Return lines
            For Each line In band.Controls.Where(Function(c) c.Visible)
                Dim cells = If(line.Kind = "Line", line.Controls, New List(Of XRControl) From {line})
                Dim texts = cells.Select(Function(c) If(c.Visible, CellText(c, scope, row, page, pageCount), "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).TrimEnd(vbLf(0)).Split(vbLf(0))).ToList()
                For k = 0 To texts.Select(Function(t) t.Length).DefaultIfEmpty(1).Max() - 1
                    Dim n = k
                    lines.Add(String.Join(" ", cells.Select(Function(c, i) TextPages.Pad(If(n < texts(i).Length, texts(i)(n), ""), c.Width, c.Align))).TrimEnd())
                Next
            Next
            Return lines
        End Function

        Private Shared Function CellText(c As XRControl, scope As List(Of DataRow), row As DataRow, page As Integer, pageCount As Integer) As String
            Select Case c.Kind
                Case "Field"
                    Return If(row Is Nothing, "", FormatValue(row(c.Column), c.Format))
                Case "Sum"
                    Dim values = scope.Select(Function(r) r(c.Column)).Where(Function(v) Not TypeOf v Is DBNull).ToList()
                    Select Case c.Func.ToUpperInvariant()
                        Case "COUNT" : Return FormatValue(values.Count, c.Format)
                        Case "MIN" : Return If(values.Count = 0, "", FormatValue(values.Min(), c.Format))
                        Case "MAX" : Return If(values.Count = 0, "", FormatValue(values.Max(), c.Format))
                        Case "AVG" : Return If(values.Count = 0, "", FormatValue(values.Average(Function(v) Convert.ToDecimal(v)), c.Format))
                        Case Else : Return FormatValue(values.Sum(Function(v) Convert.ToDecimal(v)), c.Format)
                    End Select
                Case "PageInfo"
                    Return String.Format(If(c.Format = "", "{0}", c.Format), page, pageCount)
                Case Else
                    Return If(c.Text, "")
            End Select
        End Function

        Private Shared Function FormatValue(value As Object, format As String) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            If format = "" Then Return value.ToString()
            If format.Contains("{0") Then Return String.Format(format, value)
            If TypeOf value Is IFormattable Then Return DirectCast(value, IFormattable).ToString(format, Nothing)
            Return value.ToString()
        End Function
    End Class

    Public Module XtraReportExtensions
        ''' <summary>Prints the document (made now if it has no pages) to a file in the print folder.</summary>
        <Extension()>
        Public Sub Print(report As XtraReport)
            If report.Pages.Count = 0 Then report.CreateDocument()
            report.PrintingSystem.Print()
        End Sub

        <Extension()>
        Public Sub ShowPreview(report As XtraReport)
            If report.Pages.Count = 0 Then report.CreateDocument()
            TextPages.ShowPreview(report.PrintingSystem, report.Name)
        End Sub
    End Module

End Namespace
