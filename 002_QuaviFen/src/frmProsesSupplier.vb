' Shows the supplier table in a DevExpress grid, narrows it by name as the user types, writes
' in-grid edits back to MySQL, and deletes a supplier after confirmation. RefreshGrid rebuilds the
' adapter and DataTable on every call, and SaveGridData later writes through that same adapter, so
' edits always go to the most recently loaded table. iLastRow carries the focused row position
' from a delete into the next refresh.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports BELREVEX

Public Class frmProsesSupplier
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    Dim bEdit As Boolean = False
    Dim iLastRow As Integer = 0
    Private Sub RefreshGrid(ByVal bCari As Boolean)
        Try
            sSQL = "SELECT A.* FROM MSUPPLIER A "
            sSQL = sSQL & IIf(bCari, "WHERE A.NAMA LIKE @CARI ", "") & vbCrLf
            sSQL = sSQL & "ORDER BY A.NAMA"

            daRetail = New MySqlDataAdapter(sSQL, CN)
            If bCari Then daRetail.SelectCommand.Parameters.AddWithValue("@CARI", "%" & txtCari.Text & "%")

            ' The builder derives INSERT, UPDATE and DELETE commands from the SELECT, so the rows
            ' of MSUPPLIER must be identifiable by a key column returned by A.*.
            cbRetail = New MySqlCommandBuilder(daRetail)

            dtRetail = New DataTable
            daRetail.Fill(dtRetail)

            grdGrid.DataSource = dtRetail
            ' iLastRow is 0 until a delete happens, so the first load focuses the top row.
            GridView6.FocusedRowHandle = iLastRow
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub SaveGridData()
        Try
            Dim iRow As ColumnView = CType(grdGrid.FocusedView, ColumnView)
            iRow.CloseEditor()
            ' UpdateCurrentRow posts the edited values to dtRetail only if the row passes
            ' validation. Only then are the changed rows written to the database.
            If iRow.UpdateCurrentRow() Then
                Dim cb As New MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = cb.GetUpdateCommand()
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        If e.Column.Name = "ROW_NO" Then
            ' For a data row, the index is zero-based, so index 0 displays "1.". Any negative
            ' index displays the total row count instead.
            If e.ListSourceRowIndex > -1 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView6.RowCount.ToString & "."
            End If
        End If
    End Sub
    Private Sub GridView6_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        SaveGridData()
    End Sub
    ''' <summary>
    ''' The grid is queried again on every change to the search text, not only when Enter is
    ''' pressed.
    ''' </summary>
    Private Sub txtCari_EditValueChanged(sender As Object, e As EventArgs) Handles txtCari.EditValueChanged
        RefreshGrid(True)
    End Sub
    Private Sub txtCari_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            RefreshGrid(True)
            GridView6.Focus()
        End If
    End Sub
    Private Sub frmProsesSupplier_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' While a cell editor is open, Escape is left to the editor instead of closing the
            ' form.
            If GridView6.IsEditing Then Exit Sub
            Me.Close()
        ElseIf e.KeyCode = Keys.Delete Then
            Dim oKode As Object = GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KODE")
            ' No value comes back when no row is focused, for example when the grid is empty.
            If oKode Is Nothing Then Exit Sub
            DeletePelanggan(oKode.ToString)
        End If
    End Sub
    Private Sub frmProsesSupplier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid(False)
    End Sub
    Private Sub DeletePelanggan(ByVal sKode As String)
        Try
            If MsgBox("Anda yakin ingin menghapus data supplier " & GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "NAMA").ToString & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                ' The code is escaped because it is placed inside the quoted literals of the
                ' checks and of the DELETE below. A null code becomes an empty string.
                Dim sKodeSQL As String = MySqlHelper.EscapeString(If(sKode, ""))
                'validasi SUPP
                If bValidFieldValue("TPERSEDIAANAWALA", "SUPP='" & sKodeSQL & "'") Then
                    MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
                If bValidFieldValue("TBELIA", "SUPP='" & sKodeSQL & "'") Then
                    MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
                If bValidFieldValue("TRETURBELIA", "SUPP='" & sKodeSQL & "'") Then
                    MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
                If bValidFieldValue("THUTANGDAGANGAWAL", "SUPP='" & sKodeSQL & "'") Then
                    MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
                If bValidFieldValue("TTERIMARETURA", "SUPP='" & sKodeSQL & "'") Then
                    MsgBox("Tidak bisa hapus karena supplier sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
                sSQL = "DELETE FROM MSUPPLIER WHERE KODE='" & sKodeSQL & "'"
                ExecuteSQL(sSQL)
                ' The handle is saved before the refresh, so focus goes to the row that moved into
                ' the deleted row's position.
                iLastRow = GridView6.FocusedRowHandle
                ' The refresh keeps the current name filter when the search box is not empty.
                RefreshGrid(IIf(txtCari.Text <> "", True, False))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' Takes KODE from the focused row, then follows the same confirm, check and delete path as
        ' the Delete key.
        DeletePelanggan(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KODE").ToString)
    End Sub
End Class
