' Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0, "Excel 8.0") through which the
' program's Excel imports read one worksheet of an .xls file. Windows alone has that provider, and
' Mono leaves System.Data.OleDb unimplemented. These types are compiled into the program itself, so
' they bind ahead of the framework's types of the same name. Only what the imports call: a
' connection made from its connection text and closed, and an adapter that fills a DataSet with
' "select * from [Sheet$]". The workbook is read with NPOI.
Imports System.Data.Common
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Global.System.Data.OleDb

    Friend Class OleDbConnection
        ''' <summary>The workbook's path, the connection text's Data Source.</summary>
        Friend ReadOnly DataSource As String
        ''' <summary>True unless the Extended Properties say HDR=NO: the first row names the columns.</summary>
        Friend ReadOnly Header As Boolean

        Public Sub New(ByVal connectionString As String)
            Dim b As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            DataSource = CStr(b("Data Source")).Trim()
            Dim sProperties As Object = Nothing
            b.TryGetValue("Extended Properties", sProperties)
            Header = Not Convert.ToString(sProperties).ToUpperInvariant().Replace(" ", "").Contains("HDR=NO")
        End Sub

        ''' <summary>The workbook is read whole by each Fill, so nothing stays open.</summary>
        Public Sub Close()
        End Sub
    End Class

    Friend Class OleDbDataAdapter
        Private ReadOnly sCommand As String
        Private ReadOnly cn As OleDbConnection

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            sCommand = selectCommandText
            cn = selectConnection
        End Sub

        ''' <summary>
        ''' Reads the worksheet that the command names into one new table of the DataSet, as Jet does:
        ''' wholly empty rows are left out; with a header the first row gives the column names (an empty
        ''' one becomes F1, F2 ... by position) and the rows below it the data. A cell gives a Double, a
        ''' String, a Date or a Boolean, an empty one DBNull; a column whose cells differ in type is
        ''' text (IMEX=1). A missing file or sheet throws. Returns the number of rows.
        ''' </summary>
        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Dim m As Match = Regex.Match(sCommand, "^\s*select\s+\*\s+from\s+\[(.+)\$\]\s*$", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New NotSupportedException("Only ""select * from [Sheet$]"" is read: " & sCommand)
            Dim book As HSSFWorkbook
            Using fs As New FileStream(cn.DataSource, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                book = New HSSFWorkbook(fs)
            End Using
            Dim sheet As ISheet = book.GetSheet(m.Groups(1).Value)
            If sheet Is Nothing Then Throw New InvalidOperationException("The Microsoft Jet database engine could not find the object '" & m.Groups(1).Value & "$'.")

            Dim lRows As New List(Of Object())
            Dim iFirst As Integer = Integer.MaxValue, iLast As Integer = -1
            For r As Integer = sheet.FirstRowNum To sheet.LastRowNum
                Dim row As IRow = sheet.GetRow(r)
                If row Is Nothing OrElse row.FirstCellNum < 0 Then Continue For
                Dim values(row.LastCellNum - 1) As Object
                For c As Integer = 0 To values.Length - 1
                    values(c) = If(row.GetCell(c) Is Nothing, DBNull.Value, CellValue(row.GetCell(c)))
                Next
                If values.All(Function(v) IsDBNull(v)) Then Continue For
                lRows.Add(values)
                iFirst = Math.Min(iFirst, Array.FindIndex(values, Function(v) Not IsDBNull(v)))
                iLast = Math.Max(iLast, Array.FindLastIndex(values, Function(v) Not IsDBNull(v)))
            Next

            Dim tbl As DataTable = dataSet.Tables.Add()
            Dim iData As Integer = If(cn.Header AndAlso lRows.Count > 0, 1, 0)
            For c As Integer = iFirst To iLast
                Dim iCol As Integer = c
                Dim lValues = lRows.Skip(iData).Select(Function(v) If(iCol < v.Length, v(iCol), DBNull.Value)).ToList()
                Dim types = lValues.Where(Function(v) Not IsDBNull(v)).Select(Function(v) v.GetType()).Distinct().ToList()
                Dim sName As String = If(iData = 1 AndAlso iCol < lRows(0).Length, Convert.ToString(lRows(0)(iCol), CultureInfo.InvariantCulture), "")
                tbl.Columns.Add(If(sName = "", "F" & (c - iFirst + 1), sName), If(types.Count = 1, types(0), GetType(String)))
            Next
            For Each values As Object() In lRows.Skip(iData)
                Dim dr As DataRow = tbl.NewRow()
                For c As Integer = iFirst To Math.Min(iLast, values.Length - 1)
                    dr(c - iFirst) = If(tbl.Columns(c - iFirst).DataType Is GetType(String) AndAlso Not IsDBNull(values(c)), Convert.ToString(values(c), CultureInfo.InvariantCulture), values(c))
                Next
                tbl.Rows.Add(dr)
            Next
            Return tbl.Rows.Count
        End Function

        Private Shared Function CellValue(ByVal cell As ICell) As Object
            Select Case If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(cell) Then Return cell.DateCellValue
                    Return cell.NumericCellValue
                Case CellType.String
                    If cell.StringCellValue <> "" Then Return cell.StringCellValue
                Case CellType.Boolean
                    Return cell.BooleanCellValue
            End Select
            Return DBNull.Value
        End Function
    End Class

End Namespace
