' Stands in for the export of DevExpress.XtraGrid views (ExportToXls, ExportToText): the captions
' of the visible columns, then the data rows as the grid shows them, written as an Excel 97-2003
' workbook through NPOI or as tab-separated text.
Imports System.IO
Imports NPOI.HSSF.UserModel

Namespace DevExpress.XtraGrid.Views.Base

    Partial Public Class ColumnView

        ''' <summary>Writes the view to an .xls workbook: numbers as numbers, other values as the
        ''' text the cells show.</summary>
        Public Sub ExportToXls(filePath As String)
            Dim book As New HSSFWorkbook()
            Dim sheet = book.CreateSheet("Sheet1")
            Dim columns = VisibleColumns
            Dim header = sheet.CreateRow(0)
            For c As Integer = 0 To columns.Count - 1
                header.CreateCell(c).SetCellValue(columns(c).Caption)
            Next
            For r As Integer = 0 To DataRowCount - 1
                Dim row = sheet.CreateRow(r + 1)
                For c As Integer = 0 To columns.Count - 1
                    Dim value = GetRowCellValue(r, columns(c))
                    Dim code = If(value Is Nothing, TypeCode.Empty, Type.GetTypeCode(value.GetType()))
                    If code >= TypeCode.SByte AndAlso code <= TypeCode.Decimal Then
                        row.CreateCell(c).SetCellValue(CDbl(value))
                    Else
                        row.CreateCell(c).SetCellValue(GetDisplayText(r, columns(c)))
                    End If
                Next
            Next
            Using stream As New FileStream(filePath, FileMode.Create, FileAccess.Write)
                book.Write(stream)
            End Using
        End Sub

        ''' <summary>Writes the view as text, one line a row, the cells separated by tabs.</summary>
        Public Sub ExportToText(filePath As String)
            Dim columns = VisibleColumns
            Dim lines As New List(Of String) From {String.Join(vbTab, columns.Select(Function(c) c.Caption))}
            For r As Integer = 0 To DataRowCount - 1
                Dim handle = r
                lines.Add(String.Join(vbTab, columns.Select(Function(c) GetDisplayText(handle, c))))
            Next
            File.WriteAllLines(filePath, lines)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid

    Partial Public Class GridControl

        Public Sub ExportToXls(filePath As String)
            CType(MainView, Views.Base.ColumnView).ExportToXls(filePath)
        End Sub
    End Class
End Namespace
