' Stand-in for DevExpress.XtraPrinting (PrintingSystem, its document pages, PrintableComponentLink
' with its page header and footer) and DevExpress.XtraPrinting.Control.PrintControl, the preview.
' A document here is a list of text pages. There is no printer on this machine: printing writes
' the pages to a text file (pages parted by a form feed) in the folder that the environment
' variable QUAVIFEN_PRINT_DIR names, by default the folder "Print" beside the program.
Imports System.Collections.ObjectModel
Imports System.IO

Namespace DevExpress.XtraPrinting

    ''' <summary>
    ''' One text page of a document: its lines for a page number and page count, and its own number
    ''' and count within the document that made it.
    ''' </summary>
    Partial Public Class Page
        Friend ReadOnly Lines As Func(Of Integer, Integer, List(Of String))
        Friend ReadOnly Number As Integer
        Friend ReadOnly Count As Integer

        Friend Sub New(lines As Func(Of Integer, Integer, List(Of String)), number As Integer, count As Integer)
            Me.Lines = lines
            Me.Number = number
            Me.Count = count
        End Sub

        Friend Sub New(lines As List(Of String))
            Me.New(Function(n, c) lines, 1, 1)
        End Sub
    End Class

    ''' <summary>The pages of a printing system's document; a change is shown by its preview.</summary>
    Partial Public Class PageList
        Inherits Collection(Of Page)
        Private ReadOnly owner As PrintingSystem
        Private quiet As Boolean

        Friend Sub New(owner As PrintingSystem)
            Me.owner = owner
        End Sub

        Public Sub AddRange(pages As IEnumerable(Of Page))
            Dim copy = pages.ToList()
            quiet = True
            For Each p In copy
                Add(p)
            Next
            quiet = False
            owner.OnDocumentChanged()
        End Sub

        Friend Sub Replace(pages As IEnumerable(Of Page))
            quiet = True
            Clear()
            quiet = False
            AddRange(pages)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Page)
            MyBase.InsertItem(index, item)
            If Not quiet Then owner.OnDocumentChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If Not quiet Then owner.OnDocumentChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Not quiet Then owner.OnDocumentChanged()
        End Sub
    End Class

    Partial Public Class PrintingSystem
        Inherits System.ComponentModel.Component

        Public Property ShowMarginsWarning As Boolean = True
        Private continuous As Boolean

        ''' <summary>Numbers the pages through the whole list, as when another report's pages are added.</summary>
        Public Property ContinuousPageNumbering As Boolean
            Get
                Return continuous
            End Get
            Set(value As Boolean)
                continuous = value
                OnDocumentChanged()
            End Set
        End Property
        Public ReadOnly Property Links As New List(Of PrintableComponentLink)
        Public ReadOnly Property Pages As PageList
        ''' <summary>The print file's name: that of the report whose document this is.</summary>
        Friend DocumentName As String = ""

        Friend Event DocumentChanged As EventHandler

        Public Sub New()
            Pages = New PageList(Me)
        End Sub

        Friend Sub OnDocumentChanged()
            RaiseEvent DocumentChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Prints the document to a file in the print folder.</summary>
        Public Sub Print()
            TextPages.PrintOut(Me, DocumentName)
        End Sub
    End Class

    ''' <summary>The three parts (left, centre, right) of a page header or footer.</summary>
    Partial Public Class PageArea
        Public ReadOnly Property Content As New System.Collections.Specialized.StringCollection
        Public Property Font As Font
    End Class

    Partial Public Class PageHeaderArea
        Inherits PageArea
    End Class

    Partial Public Class PageFooterArea
        Inherits PageArea
    End Class

    Partial Public Class PageHeaderFooter
        Public ReadOnly Property Header As New PageHeaderArea
        Public ReadOnly Property Footer As New PageFooterArea
    End Class

    ''' <summary>
    ''' Prints a component: the first DataGridView in it (the grid's rows as shown, visible columns
    ''' in display order), under the page header and above the page footer, on Letter paper.
    ''' </summary>
    Partial Public Class PrintableComponentLink
        Inherits System.ComponentModel.Component

        Public Property PrintingSystem As PrintingSystem
        Public Property Component As Object
        Public ReadOnly Property PageHeaderFooter As Object = New PageHeaderFooter
        Public Property Margins As New System.Drawing.Printing.Margins(100, 100, 100, 100)

        Public Sub New(ps As PrintingSystem)
            PrintingSystem = ps
        End Sub

        Public Sub CreateDocument()
            Dim grid = FindGrid(Component)
            Dim cols As New List(Of DataGridViewColumn)
            Dim rows As New List(Of String())
            If grid IsNot Nothing Then
                cols = grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
                For Each r As DataGridViewRow In grid.Rows
                    If Not r.IsNewRow Then rows.Add(cols.Select(Function(c) CellText(r.Cells(c.Index))).ToArray())
                Next
            End If
            Dim widths = cols.Select(Function(c, i) Math.Min(40, rows.Select(Function(r) r(i).Length).Concat({c.HeaderText.Length}).Max())).ToList()
            Dim tableWidth = widths.Sum() + Math.Max(0, widths.Count - 1)
            Dim hf = DirectCast(PageHeaderFooter, PageHeaderFooter)
            Dim top = AreaLines(hf.Header, tableWidth)
            If top.Count > 0 Then top.Add("")
            top.Add(String.Join(" ", cols.Select(Function(c, i) TextPages.Pad(c.HeaderText, widths(i), "Left"))).TrimEnd())
            top.Add(New String("-"c, tableWidth))
            Dim bottom = AreaLines(hf.Footer, tableWidth)
            If bottom.Count > 0 Then bottom.Insert(0, "")
            Dim blocks = rows.Select(Function(r) New TextBlock(New List(Of String) From {
                String.Join(" ", r.Select(Function(t, i) TextPages.Pad(t, widths(i), If(IsNumeric(t), "Right", "Left")))).TrimEnd()}, Nothing)).ToList()
            Dim capacity = TextPages.LinesPerPage(1100, Margins) - top.Count - bottom.Count
            PrintingSystem.Pages.Replace(TextPages.Paginate(blocks, capacity).Select(
                Function(body) New Page(top.Concat(body.SelectMany(Function(b) b.Lines)).Concat(bottom).ToList())))
        End Sub

        Public Sub ShowPreview()
            TextPages.ShowPreview(PrintingSystem, "Preview")
        End Sub

        Private Shared Function FindGrid(c As Object) As DataGridView
            If TypeOf c Is DataGridView Then Return DirectCast(c, DataGridView)
            If TypeOf c Is System.Windows.Forms.Control Then
                For Each child In DirectCast(c, System.Windows.Forms.Control).Controls
                    Dim g = FindGrid(child)
                    If g IsNot Nothing Then Return g
                Next
            End If
            Return Nothing
        End Function

        Private Shared Function CellText(cell As DataGridViewCell) As String
            Dim v = cell.FormattedValue
            Return If(v Is Nothing OrElse TypeOf v Is DBNull, "", v.ToString())
        End Function

        ''' <summary>One line: the first part at the left, the second centred, the third at the right.</summary>
        Private Shared Function AreaLines(area As PageArea, width As Integer) As List(Of String)
            Dim parts = area.Content.Cast(Of String)().Concat({"", "", ""}).Take(3).ToArray()
            If parts.All(Function(p) p = "") Then Return New List(Of String)
            width = Math.Max(width, parts.Sum(Function(p) p.Length) + 2)
            Dim line = TextPages.Pad(parts(1), width, "Center").ToCharArray()
            parts(0).CopyTo(0, line, 0, parts(0).Length)
            parts(2).CopyTo(0, line, width - parts(2).Length, parts(2).Length)
            Return New List(Of String) From {New String(line).TrimEnd()}
        End Function
    End Class

    ''' <summary>Lines that stay together on one page, and the data row that they show.</summary>
    Friend Class TextBlock
        Friend ReadOnly Lines As List(Of String)
        Friend ReadOnly Row As DataRow

        Friend Sub New(lines As List(Of String), row As DataRow)
            Me.Lines = lines
            Me.Row = row
        End Sub
    End Class

    Friend Module TextPages
        ''' <summary>A text line is a sixth of an inch, in the hundredths of an inch of page sizes.</summary>
        Friend Const LineHeight As Single = 100.0F / 6

        Friend Function LinesPerPage(pageHeight As Integer, margins As System.Drawing.Printing.Margins) As Integer
            Return Math.Max(1, CInt(Math.Floor((pageHeight - margins.Top - margins.Bottom) / LineHeight)))
        End Function

        ''' <summary>Text cut or padded to width (0 leaves it as it is), aligned Left, Right or Center.</summary>
        Friend Function Pad(text As String, width As Integer, align As String) As String
            If width <= 0 Then Return text
            If text.Length >= width Then Return text.Substring(0, width)
            Select Case LCase(align)
                Case "right" : Return text.PadLeft(width)
                Case "center" : Return text.PadLeft((width + text.Length) \ 2).PadRight(width)
                Case Else : Return text.PadRight(width)
            End Select
        End Function

        ''' <summary>
        ''' Fills pages of capacity lines with the blocks in order. A block that does not fit on the
        ''' rest of a page starts the next one; a block longer than a page is cut. There is always
        ''' at least one page.
        ''' </summary>
        Friend Function Paginate(blocks As IEnumerable(Of TextBlock), capacity As Integer) As List(Of List(Of TextBlock))
            capacity = Math.Max(1, capacity)
            Dim pages As New List(Of List(Of TextBlock)) From {New List(Of TextBlock)}
            Dim used = 0
            For Each b In blocks
                Dim rest = b.Lines
                Do
                    If used > 0 AndAlso used + Math.Min(rest.Count, capacity) > capacity Then
                        pages.Add(New List(Of TextBlock))
                        used = 0
                    End If
                    Dim part = rest.Take(capacity).ToList()
                    pages(pages.Count - 1).Add(New TextBlock(part, b.Row))
                    used += part.Count
                    rest = rest.Skip(capacity).ToList()
                Loop While rest.Count > 0
            Next
            Return pages
        End Function

        ''' <summary>The pages' text; with ContinuousPageNumbering pages are numbered through the whole list.</summary>
        Friend Function DocumentText(ps As PrintingSystem, pageBreak As String) As String
            Dim pages = ps.Pages
            Return String.Join(pageBreak, pages.Select(Function(p, i) String.Join(vbCrLf,
                If(ps.ContinuousPageNumbering, p.Lines(i + 1, pages.Count), p.Lines(p.Number, p.Count)))))
        End Function

        ''' <summary>Writes the pages to a new text file in the print folder; returns its path.</summary>
        Friend Function PrintOut(ps As PrintingSystem, name As String) As String
            Dim dir = Environment.GetEnvironmentVariable("QUAVIFEN_PRINT_DIR")
            If String.IsNullOrEmpty(dir) Then dir = Path.Combine(Application.StartupPath, "Print")
            Directory.CreateDirectory(dir)
            Dim stem = Path.Combine(dir, If(String.IsNullOrEmpty(name), "Document", name) & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss_fff"))
            Dim file = stem & ".txt"
            Dim n = 1
            While IO.File.Exists(file)
                n += 1
                file = stem & "_" & n & ".txt"
            End While
            IO.File.WriteAllText(file, DocumentText(ps, vbCrLf & vbFormFeed) & vbCrLf)
            Return file
        End Function

        Friend Sub ShowPreview(ps As PrintingSystem, title As String)
            Dim frm As New Form With {.Text = title, .Width = 900, .Height = 700}
            frm.Controls.Add(New Control.PrintControl With {.Dock = DockStyle.Fill, .PrintingSystem = ps})
            frm.Show()
        End Sub
    End Module

End Namespace

Namespace DevExpress.XtraPrinting.Control

    ''' <summary>The preview: shows the text pages of its printing system, kept up to date.</summary>
    Partial Public Class PrintControl
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly box As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False,
            .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .MaxLength = Integer.MaxValue,
            .Font = New Font(FontFamily.GenericMonospace, 9)}
        Private ps As PrintingSystem

        Public Sub New()
            Controls.Add(box)
        End Sub

        Public Property PrintingSystem As PrintingSystem
            Get
                Return ps
            End Get
            Set(value As PrintingSystem)
                If ps IsNot Nothing Then RemoveHandler ps.DocumentChanged, AddressOf ShowDocument
                ps = value
                If ps IsNot Nothing Then AddHandler ps.DocumentChanged, AddressOf ShowDocument
                ShowDocument(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>The text that the preview shows: the pages, parted by a dashed line.</summary>
        Public Overrides Property Text As String
            Get
                Return box.Text
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property

        Private Sub ShowDocument(sender As Object, e As EventArgs)
            box.Text = If(ps Is Nothing, "", TextPages.DocumentText(ps, vbCrLf & New String("-"c, 80) & vbCrLf))
        End Sub
    End Class

End Namespace
