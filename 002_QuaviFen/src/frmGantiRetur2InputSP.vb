' Lets the user keep the child rows in TGANTIRETUR2C that belong to one TGANTIRETUR2B line of
' frmGantiRetur2, chosen by txtRecnum, and writes their summed TOTAL back to that line. On load,
' RefreshGrid fills the grid with every row whose RECNUM_SN equals txtRecnum, so txtRecnum must be
' set before the form is shown. New rows come from frmGantiRetur2InputSP2, which is opened from
' the new-item row or when NAMA is left empty. Deleting a row or pressing the close button re-sums
' the child totals into the parent line and refreshes the parent grid.
Imports BELREVEX
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient

Public Class frmGantiRetur2InputSP

    ''' <summary>
    ''' RefreshGrid replaces the table, adapter and command builder on each call, and the grid is
    ''' bound to the current table.
    ''' </summary>
    Private dtTrading As DataTable
    Private daTrading As MySqlDataAdapter
    Private cbTrading As MySqlCommandBuilder
    Public sRecnum As String = ""

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click

        ' IFNULL makes the sum 0 when no child rows match, so the query still returns one row.
        sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM TGANTIRETUR2C WHERE NO_FAKTUR='" &
            MySqlHelper.EscapeString(frmGantiRetur2.txtFaktur.Text) & "' AND RECNUM_SN='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
        Dim DTS As New DataSet
        DTS = GetDataSet("HARGA", sSQL)
        If DTS.Tables("HARGA").Rows.Count > 0 Then
            ' Example: HARGA 100000, HARGA_RETUR 30000 and a child sum of 25000 give TOTAL_SP
            ' 25000 and TOTAL 95000.
            sSQL = "UPDATE TGANTIRETUR2B SET TOTAL_SP=" & CDbl(DTS.Tables("HARGA").Rows(0)("HARGA")) &
                ",TOTAL=(HARGA-HARGA_RETUR)+" & CDbl(DTS.Tables("HARGA").Rows(0)("HARGA")) &
                " WHERE NO_FAKTUR='" &
                MySqlHelper.EscapeString(frmGantiRetur2.txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            ExecuteSQL(sSQL)
            ' Reloads the parent grid so it shows the new totals before this form closes.
            frmGantiRetur2.RefreshGrid(frmGantiRetur2.txtFaktur.Text, "")
        Else
            sSQL = "UPDATE TGANTIRETUR2B SET TOTAL_SP=0 WHERE NO_FAKTUR='" &
                MySqlHelper.EscapeString(frmGantiRetur2.txtFaktur.Text) & "',TOTAL=(HARGA-HARGA_RETUR) AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            ExecuteSQL(sSQL)
            frmGantiRetur2.RefreshGrid(frmGantiRetur2.txtFaktur.Text, "")
        End If
        Me.Close()

    End Sub

    Sub RefreshGrid()
        Try
            ' Filters only on RECNUM_SN, while the sum queries also filter on NO_FAKTUR.
            daTrading = New MySqlDataAdapter("SELECT * FROM TGANTIRETUR2C WHERE RECNUM_SN=@RECNUM_SN", CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@RECNUM_SN", txtRecnum.Text)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            GridControl1.DataSource = dtTrading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmGantiRetur2InputSP_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub frmGantiRetur2InputSP_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    ' Data rows are numbered from 1, so index 0 shows "1."; rows with a negative
                    ' index show the view's RowCount.
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView2.RowCount.ToString + "."
                End If
        End Select
    End Sub

    Private Sub frmGantiRetur2InputSP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub

    Private Sub repBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repBarang.ButtonClick
        ' The picker opens only from the new-item row, and sRecnumSP is set first so the dialog
        ' knows which parent line it is adding to.
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) Then
            frmGantiRetur2InputSP2.sRecnumSP = txtRecnum.Text
            frmGantiRetur2InputSP2.ShowDialog()
        End If
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' The new-item row has no stored row yet, so there is nothing to delete.
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) Then Exit Sub
        ' KLP and KODE are read before the delete so that sp_HitungStock can still be given the
        ' item's codes afterwards.
        Dim sKLP As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KLP").ToString
        Dim sKODE As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString
        sSQL = "DELETE FROM TGANTIRETUR2C WHERE RECNUM='" &
            MySqlHelper.EscapeString(GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString) & "'"
        ExecuteSQL(sSQL)
        ' If sToko is Nothing, an empty string is passed to the procedure instead.
        ExecuteSQL("CALL sp_HitungStock('" & MySqlHelper.EscapeString(If(sToko, "")) & "','" & MySqlHelper.EscapeString(sKLP) & "','" & MySqlHelper.EscapeString(sKODE) & "')")
        sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM TGANTIRETUR2C WHERE NO_FAKTUR='" &
            MySqlHelper.EscapeString(frmGantiRetur2.txtFaktur.Text) & "' AND RECNUM_SN='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
        Dim DTS As New DataSet
        DTS = GetDataSet("HARGA", sSQL)
        If DTS.Tables("HARGA").Rows.Count > 0 Then
            ' TOTAL is recomputed here as well as by the Close button, so closing with Escape
            ' keeps it in step with TOTAL_SP.
            sSQL = "UPDATE TGANTIRETUR2B SET TOTAL_SP=" & CDbl(DTS.Tables("HARGA").Rows(0)("HARGA")) &
                ",TOTAL=(HARGA-HARGA_RETUR)+" & CDbl(DTS.Tables("HARGA").Rows(0)("HARGA")) &
                " WHERE NO_FAKTUR='" &
                MySqlHelper.EscapeString(frmGantiRetur2.txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            ExecuteSQL(sSQL)
            frmGantiRetur2.RefreshGrid(frmGantiRetur2.txtFaktur.Text, "")
        Else
            sSQL = "UPDATE TGANTIRETUR2B SET TOTAL_SP=0 WHERE NO_FAKTUR='" &
                MySqlHelper.EscapeString(frmGantiRetur2.txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            ExecuteSQL(sSQL)
            frmGantiRetur2.RefreshGrid(frmGantiRetur2.txtFaktur.Text, "")
        End If
        ' Reloads this form's grid so the deleted row disappears from it.
        RefreshGrid()
    End Sub

    Private Sub GridView2_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView2.FocusedColumnChanged
        ' Errors in this handler are ignored, for example when PrevFocusedColumn is Nothing or the
        ' NAMA cell holds no value.
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                ' Leaving NAMA empty opens the picker so the row is filled from the dialog rather
                ' than typed in.
                If GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NAMA").ToString = "" Then
                    frmGantiRetur2InputSP2.sRecnumSP = txtRecnum.Text
                    frmGantiRetur2InputSP2.ShowDialog()
                End If
        End Select
    End Sub
End Class
