' Lists TGIRO records with JFORM=1 in a DevExpress grid, lets the user edit them in place, and
' writes each edited row back to MySQL. RefreshGrid fills dtRetail through daRetail. When
' GridView6 raises RowUpdated, SaveGridData sends the edit back through that same adapter.
' ValidateRow gates that path, so a row that fails its checks stays in the grid without the grid's
' own error dialog. Activation reloads the table unless an edit is pending.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR

Public Class frmGiro2
    Dim dtRetail As DataTable
    Dim daRetail As MySql.Data.MySqlClient.MySqlDataAdapter
    Dim cbRetail As MySql.Data.MySqlClient.MySqlCommandBuilder

    Private Sub frmGiro2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub RefreshGrid()
        Try
            ' NAMA_BANK is the NAMA of the MTIPEBAYAR row whose KODE equals the giro's BANK, and
            ' NILAI_CAIR is 0 on every load.
            sSQL = "SELECT *,(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=BANK) AS NAMA_BANK,NAMA AS TERIMA,0 AS NILAI_CAIR FROM TGIRO WHERE JFORM=1"
            daRetail = New MySql.Data.MySqlClient.MySqlDataAdapter(sSQL, cn)
            cbRetail = New MySql.Data.MySqlClient.MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView6_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        SaveGridData()
    End Sub

    Private Sub SaveGridData()
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            view.CloseEditor()
            ' UpdateCurrentRow raises ValidateRow, and dtRetail is sent to the database only when
            ' it returns True.
            If view.UpdateCurrentRow() Then
                Dim builder As New MySql.Data.MySqlClient.MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = builder.GetUpdateCommand()
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmGiro2_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Each activation reloads a new table, except while a row is still being edited.
        If GridView6.IsEditing OrElse GridView6.FocusedRowModified Then Exit Sub
        RefreshGrid()
    End Sub

    Private Sub frmGiro2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then Me.Close()
    End Sub

    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                ' ROW_NO shows a 1-based position, so list index 0 displays "1."; a negative index
                ' displays the current row count instead.
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView6.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub GridView6_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView6.ValidateRow
        ' The new-item row is always rejected, so no record can be added from this grid.
        If GridView6.IsNewItemRow(GridView6.FocusedRowHandle) Then
            e.Valid = False
            Exit Sub
        ElseIf GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "NILAI_CAIR") > GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "NOMINAL") Then
            MsgBox("Nilai Cair tidak boleh lebih besar dari Nominal Giro", MsgBoxStyle.Information)
            e.Valid = False
            Exit Sub
        End If

        ' If bValidFieldValue is True for TPENERIMAANB with this NO_GIRO, the edit is refused; the
        ' number is escaped before it is joined into the filter.
        If bValidFieldValue("TPENERIMAANB", "NO_GIRO='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "NO_GIRO").ToString) & "'") Then
            MsgBox("Tidak bisa ubah karena sudah digunakan di penerimaan.", MsgBoxStyle.Information, "Pesan")
            e.Valid = False
            Exit Sub
        End If
    End Sub

    Private Sub GridView6_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView6.InvalidRowException
        ' Turns off the grid's default error dialog, since ValidateRow already shows its own
        ' message.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub
End Class
