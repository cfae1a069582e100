' Shows the customer table MPELANGGAN in an editable grid, optionally filtered by name, and writes
' edits back to MySQL. RefreshGrid builds the query, creates a new adapter, command builder and
' DataTable, then binds the table to the grid. Finished row edits go through RowUpdated to
' SaveGridData, which pushes changes through the same adapter. DeletePelanggan, reached by the
' Delete key or the row button, checks transaction tables first, deletes by SQL and reloads.
' Saving only works if daRetail and dtRetail come from the same RefreshGrid call.
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports DevExpress.XtraGrid.Views.Base
Public Class frmProsesPelanggan
    ''' <summary>
    ''' The adapter, builder and table are replaced together on every refresh, so a save always
    ''' targets the latest loaded data.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Row handle to refocus after a reload. It is only set after a delete, so the same grid
    ''' position, now the next customer, stays selected.
    ''' </summary>
    Dim iLastRow As Integer = 0


    Private Sub RefreshGrid(ByVal bCari As Boolean)
        Try
            sSQL = "SELECT A.* FROM MPELANGGAN A "
            ' The filter is used only when bCari is True. The text is escaped and matched anywhere
            ' in NAMA, so "adi" finds "Hadi".
            sSQL = sSQL & IIf(bCari = True, "WHERE A.NAMA LIKE '%" & MySqlHelper.EscapeString(txtCari.Text) & "%' ", "") & vbCrLf
            sSQL = sSQL & "ORDER BY A.NAMA"

            daRetail = New MySqlDataAdapter(sSQL, CN)
            ' The builder derives write commands from this SELECT, so the result must include the
            ' table's key column.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
            GridView6.FocusedRowHandle = iLastRow
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SaveGridData()
        Try
            Dim GridView1 As ColumnView = grdGrid.FocusedView
            ' CloseEditor posts the value still in the active cell editor. UpdateCurrentRow
            ' returns True only if the row passes validation and is committed to dtRetail.
            GridView1.CloseEditor()
            If GridView1.UpdateCurrentRow Then
                Dim dtUpdate As New MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = dtUpdate.GetUpdateCommand
                ' Update writes every changed row in dtRetail, not just the focused one.
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView6_CustomColumnDisplayText(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        With e.Column
            Select Case .Name
                Case "ROW_NO"
                    ' Data rows get a 1-based number, so list index 2 shows "3.". Rows with a
                    ' negative index show the total row count instead.
                    If e.ListSourceRowIndex >= 0 Then
                        e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                    Else
                        e.DisplayText = GridView6.RowCount.ToString & "."
                    End If
            End Select
        End With
    End Sub

    Private Sub GridView6_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        SaveGridData()
    End Sub

    Private Sub txtCari_EditValueChanged(sender As Object, e As EventArgs) Handles txtCari.EditValueChanged
        RefreshGrid(True)
    End Sub

    Private Sub txtCari_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            RefreshGrid(True)
            GridView6.Focus()
        End If
    End Sub

    Private Sub frmProsesPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' While a cell is being edited, Escape is left to the grid and the form stays open.
            If GridView6.IsEditing Then Exit Sub
            Me.Close()
        ElseIf e.KeyCode = Keys.Delete Then
            ' Without a focused data row there is no KODE, so nothing is deleted.
            If GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KODE") IsNot Nothing Then
                DeletePelanggan(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KODE").ToString)
            End If
        End If
    End Sub

    Private Sub frmProsesPelanggan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid(False)
    End Sub

    Private Sub DeletePelanggan(ByVal sKode As String)
        Try
            If MsgBox("Anda yakin ingin menghapus data pelanggan " & GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "NAMA").ToString & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                sKode = MySqlHelper.EscapeString(sKode)

                ' Each check uses the escaped code. The first table for which bValidFieldValue
                ' returns True stops the delete with the same message.
                If bValidFieldValue("TJUALA", "PELANGGAN='" & sKode & "'") = True Then
                    MsgBox("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If

                If bValidFieldValue("TRETURJUALA", "PELANGGAN='" & sKode & "'") = True Then
                    MsgBox("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If

                If bValidFieldValue("TPIUTANGDAGANGAWAL", "PELANGGAN='" & sKode & "'") = True Then
                    MsgBox("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If

                If bValidFieldValue("TGANTIRETURA", "PELANGGAN='" & sKode & "'") = True Then
                    MsgBox("Tidak bisa hapus karena pelanggan sudah digunakan di transaksi.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If

                ' The row is removed with direct SQL rather than through dtRetail, so the grid
                ' must be reloaded.
                sSQL = "DELETE FROM MPELANGGAN WHERE KODE='" & sKode & "'"
                ExecuteSQL(sSQL)
                iLastRow = GridView6.FocusedRowHandle
                ' The current search is reapplied only when the search box has text.
                RefreshGrid(IIf(txtCari.Text <> "", True, False))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' Deletes the customer in the focused row.
        DeletePelanggan(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KODE").ToString)
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click

    End Sub

End Class
