' Shows and edits the spare-part rows of TPENGEMBALIANSERVICEC that belong to one parent record,
' whose key the caller puts in sRecnum before the form loads. On load, RefreshGrid fills a
' DataTable and binds it to GridControl1. The row button opens frmSparePartInput, for either a new
' row or the focused one. Deleting a row recalculates stock for that item, re-sums the remaining
' totals into TPENGEMBALIANSERVICEB.HARGA and refreshes frmPengembalianService. Closing the form
' also asks frmPengembalianService to recompute its totals.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Public Class frmSparePart
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder
    ''' <summary>
    ''' Key of the parent row. A Nothing value is sent as an empty string in every query.
    ''' </summary>
    Public sRecnum As String = ""
    Public Sub RefreshGrid()
        Try
            ' The parent key goes in as a parameter rather than being concatenated into the SQL.
            daTrading = New MySqlDataAdapter("SELECT * FROM TPENGEMBALIANSERVICEC WHERE RECNUM_SN=@RECNUM_SN", BELREVEX.CELLULAR.CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@RECNUM_SN", If(sRecnum, ""))
            ' The builder attaches to daTrading, so the adapter can generate insert, update and
            ' delete commands from this SELECT.
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            GridControl1.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmSparePart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Recomputing here lets the parent form reflect any parts added or removed while this form
        ' was open.
        frmPengembalianService.HitungTotal()
    End Sub
    Private Sub frmSparePart_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub GridView2_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                ' A data row with index 0 displays "1."; a negative index displays the current row
                ' count instead.
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = (GridView2.RowCount).ToString & "."
                End If
        End Select
    End Sub
    Private Sub frmSparePart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub
    Private Sub repBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repBarang.ButtonClick
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) Then
            ' The new-item row has no RECNUM yet, so the empty key tells the input form to start a
            ' new part.
            frmSparePartInput.sRecnum2 = ""
        Else
            frmSparePartInput.sRecnum2 = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString
        End If
        frmSparePartInput.ShowDialog()
    End Sub
    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) Then
            Exit Sub
        Else
            ' Rows flagged "Y" came from service autoload and are kept.
            If GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "FLAG").ToString = "Y" Then
                MsgBox("Spare part hasil autoload pengerjaan service tidak bisa dihapus", MsgBoxStyle.Information)
            Else
                Dim sKLP, sKODE As String
                ' KLP and KODE are read before the delete, because the row is gone afterwards.
                sKLP = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KLP").ToString
                sKODE = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString
                sSQL = "DELETE FROM TPENGEMBALIANSERVICEC WHERE RECNUM='" & MySqlHelper.EscapeString(GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString) & "'"
                ExecuteSQL(sSQL)
                ExecuteSQL("CALL sp_HitungStock('" & MySqlHelper.EscapeString(If(sToko, "")) & "','" & MySqlHelper.EscapeString(sKLP) & "','" & MySqlHelper.EscapeString(sKODE) & "')")
                ' IFNULL returns 0 when no parts remain, so the parent price is reset to 0 rather
                ' than NULL.
                sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM TPENGEMBALIANSERVICEC WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmPengembalianService.txtFaktur.Text) & "' AND RECNUM_SN='" & MySqlHelper.EscapeString(If(sRecnum, "")) & "'"
                Dim ds2 As New DataSet
                ds2 = GetDataSet("HARGA", sSQL)
                If ds2.Tables("HARGA").Rows.Count > 0 Then
                    ' The invariant culture writes the number with a dot, for example 1500.5
                    ' rather than 1500,5, so the SQL stays valid.
                    sSQL = "UPDATE TPENGEMBALIANSERVICEB SET HARGA=" & CDbl(ds2.Tables("HARGA").Rows(0)("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(frmPengembalianService.txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(If(sRecnum, "")) & "'"
                    ExecuteSQL(sSQL)
                    frmPengembalianService.RefreshGrid(frmPengembalianService.txtFaktur.Text)
                End If
                RefreshGrid()
            End If
        End If
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
End Class
