' Records the spare parts attached to one line of a document and keeps that line's totals in step
' with them. The base table name, document number and line key come from txtTable, txtFaktur and
' txtRecnum. On load, RefreshGrid fills an editable grid from the C-suffixed table. The save and
' delete handlers both re-sum the parts into the B-suffixed row, then refresh the grid of the form
' that matches the table name. New parts are picked through frmInputSparePart2, which is given the
' line key first.
Imports BELREVEX
Imports MySql.Data.MySqlClient

Public Class frmInputSparePart

    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton2.Click
        ' IFNULL turns the sum over no matching parts into 0 instead of NULL, so the CDbl below
        ' gets a number.
        CELLULAR.sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM " & txtTable.Text & "C WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM_SN='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
        Dim rs As New DataSet
        rs = CELLULAR.GetDataSet("HARGA", CELLULAR.sSQL)
        If rs.Tables("HARGA").Rows.Count > 0 Then
            ' InvariantCulture keeps a dot as the decimal mark, so 1500.5 is not written as 1500,5
            ' under a comma locale. MySQL assigns left to right, so TOTAL uses the new TOTAL_SP:
            ' parts of 15000 and 5000 give TOTAL_SP=20000 and TOTAL=20000+NILAI_RETUR.
            CELLULAR.sSQL = "UPDATE " & txtTable.Text & "B SET TOTAL_SP=" & CDbl(rs.Tables("HARGA").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=TOTAL_SP+NILAI_RETUR WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        Else
            CELLULAR.sSQL = "UPDATE " & txtTable.Text & "B SET TOTAL_SP=0,TOTAL=NILAI_RETUR WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        End If

        ' ToUpper makes the match case-insensitive. A table name not listed here refreshes no
        ' other form.
        Select Case txtTable.Text.ToUpper
            Case "TPOTONGNOTA1"
                frmPotongNota2Supp.RefreshGrid(txtFaktur.Text, "")
            Case "TTERIMAUANG"
                frmTerimaUangSupplier.RefreshGrid(txtFaktur.Text, "")
            Case "TPOTONGNOTA2"
                frmPotongNota2Pelanggan.RefreshGrid(txtFaktur.Text, "")
            Case "TGANTIUANG"
                frmGantiUangPelanggan.RefreshGrid(txtFaktur.Text, "")
        End Select
        Me.Close()
    End Sub


    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder
    Public sRecnum As String = ""

    Sub RefreshGrid()
        Try
            ' The SELECT reads one table with all columns, so the command builder can generate the
            ' insert, update and delete commands for edits made in the grid.
            daTrading = New MySqlDataAdapter("SELECT * FROM " & txtTable.Text & "C WHERE RECNUM_SN=@RECNUM_SN", CELLULAR.CN)
            daTrading.SelectCommand.Parameters.AddWithValue("@RECNUM_SN", txtRecnum.Text)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            GridControl1.DataSource = dtTrading

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmInputSparePart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmInputSparePart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Numbers the rows from one, so list index 0 shows "1.". A negative index, as on rows outside
    ''' the data list, shows the current row count.
    ''' </summary>
    Private Sub GridView2_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        With e.Column
            Select Case .Name
                Case "ROW_NO"
                    If e.ListSourceRowIndex >= 0 Then
                        e.DisplayText = CStr(e.ListSourceRowIndex + 1) & "."
                    Else
                        e.DisplayText = CStr(GridView2.RowCount) & "."
                    End If
            End Select
        End With
    End Sub

    Private Sub frmInputSparePart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub

    Private Sub repBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repBarang.ButtonClick
        ' Only the new-item row opens the picker, so existing parts are not replaced through this
        ' button.
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) = True Then
            frmInputSparePart2.sRecnumSP = txtRecnum.Text
            frmInputSparePart2.ShowDialog()
        End If
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) = True Then Exit Sub
        ' KLP and KODE are read before the DELETE because the row and its values are gone
        ' afterwards. They are needed for the stock recount.
        Dim sKlp As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KLP").ToString
        Dim sKode As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString

        CELLULAR.sSQL = "DELETE FROM " & txtTable.Text & "C WHERE RECNUM='" & MySqlHelper.EscapeString(GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString) & "'"
        CELLULAR.ExecuteSQL(CELLULAR.sSQL)

        ' The stock is recalculated for the store, group and item code of the deleted part. A
        ' Nothing store value is passed as an empty string.
        CELLULAR.ExecuteSQL("CALL sp_HitungStock('" & MySqlHelper.EscapeString(If(sToko, "")) & "','" & MySqlHelper.EscapeString(sKlp) & "','" & MySqlHelper.EscapeString(sKode) & "')")

        ' The totals are recomputed the same way as on save, so the B row matches the parts that
        ' remain after the delete.
        CELLULAR.sSQL = "SELECT IFNULL(SUM(TOTAL),0) AS HARGA FROM " & txtTable.Text & "C WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM_SN='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
        Dim rs As New DataSet
        rs = CELLULAR.GetDataSet("HARGA", CELLULAR.sSQL)
        If rs.Tables("HARGA").Rows.Count > 0 Then
            CELLULAR.sSQL = "UPDATE " & txtTable.Text & "B SET TOTAL_SP=" & CDbl(rs.Tables("HARGA").Rows(0).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",TOTAL=TOTAL_SP+NILAI_RETUR WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        Else
            CELLULAR.sSQL = "UPDATE " & txtTable.Text & "B SET TOTAL_SP=0,TOTAL=NILAI_RETUR WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "' AND RECNUM='" & MySqlHelper.EscapeString(txtRecnum.Text) & "'"
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
        End If

        Select Case txtTable.Text.ToUpper
            Case "TPOTONGNOTA1"
                frmPotongNota2Supp.RefreshGrid(txtFaktur.Text, "")
            Case "TTERIMAUANG"
                frmTerimaUangSupplier.RefreshGrid(txtFaktur.Text, "")
            Case "TPOTONGNOTA2"
                frmPotongNota2Pelanggan.RefreshGrid(txtFaktur.Text, "")
            Case "TGANTIUANG"
                frmGantiUangPelanggan.RefreshGrid(txtFaktur.Text, "")
        End Select

        ' The grid is reloaded so the deleted part disappears and the adapter matches the table
        ' again.
        RefreshGrid()
    End Sub


    Private Sub GridView2_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView2.FocusedColumnChanged
        On Error Resume Next
        ' Only leaving the NAMA column with an empty name opens the picker. Leaving any other
        ' column does nothing.
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NAMA").ToString = "" Then
                    frmInputSparePart2.sRecnumSP = txtRecnum.Text
                    frmInputSparePart2.ShowDialog()
                End If
            Case Else
                Exit Sub
        End Select
    End Sub


End Class
