' Shows the detail rows in TTERIMARETUR2C that belong to the parent record whose key is in
' txtRecnum, loading them when the form opens. New rows are added through the
' frmTerimaRetur2InputSP2 dialog, which opens from the item button or when the NAMA cell is left
' empty. Deleting a row or pressing the Close button sums the TOTAL of the remaining rows under
' frmTerimaRetur2's invoice. That sum is written into TOTAL_SP and TOTAL of the parent
' TTERIMARETUR2B row, and the calling form's grid is reloaded. The code shares the global sSQL, CN
' and sToko with the rest of the program.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports DevExpress.XtraCharts
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR

Public Class frmTerimaRetur2InputSP
    ''' <summary>
    ''' Grid data source, reloaded by RefreshGrid together with its adapter and command builder.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder
    Public sRecnum As String = ""
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' IFNULL turns an empty match into 0, so the query still returns one row when no detail
        ' rows exist.
        sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA " & _
            "FROM TTERIMARETUR2C WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmTerimaRetur2.txtFaktur.Text) & "' AND RECNUM_SN='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
        Dim DS As New DataSet
        DS = GetDataSet("HARGA", sSQL)
        If DS.Tables("HARGA").Rows.Count > 0 Then
            ' The sum is formatted with the invariant culture so the SQL always gets a dot decimal
            ' separator. For example, HARGA 100, HARGA_RETUR 30 and a detail sum of 50 give
            ' TOTAL_SP=50 and TOTAL=120.
            sSQL = "UPDATE TTERIMARETUR2B " & _
                "SET TOTAL_SP=" & CDbl(DS.Tables("HARGA").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=(HARGA-HARGA_RETUR)+" & CDbl(DS.Tables("HARGA").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & _
                "WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmTerimaRetur2.txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            ExecuteSQL(sSQL)
            ' Reloads the calling form so its grid shows the new totals.
            frmTerimaRetur2.RefreshGrid(frmTerimaRetur2.txtFaktur.Text, "")
        Else
            sSQL = "UPDATE TTERIMARETUR2B SET TOTAL_SP=0 WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmTerimaRetur2.txtFaktur.Text) & "',TOTAL=(HARGA-HARGA_RETUR) AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            ExecuteSQL(sSQL)
            frmTerimaRetur2.RefreshGrid(frmTerimaRetur2.txtFaktur.Text, "")
        End If

        Me.Close()
    End Sub
    Sub RefreshGrid()
        Try
            ' Every call builds a new adapter and table, so the grid is rebound to fresh data
            ' rather than merged into the old table.
            daTrading = New MySqlDataAdapter("SELECT * FROM TTERIMARETUR2C " & _
                "WHERE RECNUM_SN='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'", CN)
            ' The builder attaches to the adapter and derives write commands from the single-table
            ' SELECT.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            GridControl1.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmTerimaRetur2InputSP_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    Private Sub frmTerimaRetur2InputSP_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Dim column As GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                ' Data rows are numbered from 1, so index 0 shows "1.".
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
            Else
                ' A row with a negative source index, such as the new-item row, shows the row
                ' count instead.
                e.DisplayText = GridView2.RowCount.ToString + "."
            End If
        End If
    End Sub

    Private Sub frmTerimaRetur2InputSP_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Detail rows depend on txtRecnum, so it must be filled before the form loads.
        RefreshGrid()
    End Sub

    Private Sub repBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repBarang.ButtonClick
        ' Only the new-item row opens the dialog; existing rows cannot change their item here.
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) Then
            ' The key is set before ShowDialog so that the dialog's default instance has it when
            ' it opens.
            frmTerimaRetur2InputSP2.sRecnumSP2 = txtRecnum.Text
            frmTerimaRetur2InputSP2.ShowDialog()
        End If
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) Then : Exit Sub
        Else
            ' KLP and KODE are read before the delete, because the stock call after it needs them
            ' and the row is gone by then.
            Dim Gudang As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KLP").ToString
            Dim Kode As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString
            sSQL = "DELETE FROM TTERIMARETUR2C WHERE RECNUM='" & MySqlHelper.EscapeString(GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString) & "'"
            ExecuteSQL(sSQL)
            ' Stock for this store, warehouse and item is recalculated after the row is removed.
            ExecuteSQL("CALL sp_HitungStock('" & MySqlHelper.EscapeString(sToko) & "','" & MySqlHelper.EscapeString(Gudang) & "','" & MySqlHelper.EscapeString(Kode) & "')")

            sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA " & _
            "FROM TTERIMARETUR2C WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmTerimaRetur2.txtFaktur.Text) & "' AND RECNUM_SN='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            Dim DS As New DataSet
            DS = GetDataSet("HARGA", sSQL)
            If DS.Tables("HARGA").Rows.Count > 0 Then
                ' TOTAL_SP and TOTAL are rewritten here as the Close button does, so closing with
                ' Escape keeps them.
                sSQL = "UPDATE TTERIMARETUR2B " & _
                    "SET TOTAL_SP=" & CDbl(DS.Tables("HARGA").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=(HARGA-HARGA_RETUR)+" & CDbl(DS.Tables("HARGA").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " " & _
                    "WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmTerimaRetur2.txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)
                frmTerimaRetur2.RefreshGrid(frmTerimaRetur2.txtFaktur.Text, "")
            Else
                sSQL = "UPDATE TTERIMARETUR2B SET TOTAL_SP=0 WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmTerimaRetur2.txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
                ExecuteSQL(sSQL)
                frmTerimaRetur2.RefreshGrid(frmTerimaRetur2.txtFaktur.Text, "")
            End If


            ' Reloads this grid after the parent totals are updated.
            RefreshGrid()
        End If
    End Sub

    Private Sub GridView2_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles GridView2.FocusedColumnChanged
        ' Errors are skipped, so a missing previous column or a null NAMA cell does nothing
        ' instead of raising.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                ' Leaving the NAMA column while its cell is empty opens the item dialog for the
                ' current parent key.
                If GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NAMA").ToString = "" Then
                    frmTerimaRetur2InputSP2.sRecnumSP2 = txtRecnum.Text
                    frmTerimaRetur2InputSP2.ShowDialog()
                End If
        End Select
    End Sub
End Class
