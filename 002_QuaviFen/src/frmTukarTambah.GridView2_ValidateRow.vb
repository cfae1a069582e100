' Validates each detail row before GridView2 commits it, rejecting it through e.Valid. Checks run
' in a fixed order: the header must exist in TTUKARTAMBAHA, two one-shot flags may veto, required
' cells are checked and defaults filled in, HitTotalGrid2 runs, and then BatasKreditSupplier,
' stock and the customer credit limit are checked. New rows are checked on their full quantity and
' value, edited rows on the difference from stored data. A credit overrun passes for a matching
' user level, the ADMINISTRATOR user, or a ModulGlobal.bAuthorized flag that is cleared once used.
Imports System.Data.SqlClient
Imports System.Math
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX
Partial Public Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every rejection sets e.Valid to False and leaves with Exit Sub. Only the header check and
    ''' the authorization prompt also call CancelUpdateCurrentRow, which discards the user's edits.
    ''' </summary>
    Private Sub GridView2_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView2.ValidateRow
        Dim view As ColumnView
        ' Lines are accepted only once a header row with this invoice number exists in
        ' TTUKARTAMBAHA. Otherwise the pending edit is cancelled, not merely kept invalid.
        If Not CELLULAR.bValidFieldValue("TTUKARTAMBAHA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView2.CancelUpdateCurrentRow()
            Exit Sub
        End If
        view = CType(sender, ColumnView)
        ' bEscGrid and bPromptGrid are each cleared here, so a True value rejects exactly one
        ' validation attempt and shows no message.
        If bEscGrid = True Then
            bEscGrid = False
            e.Valid = False
            Exit Sub
        End If
        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If
        ' Checks follow the order of GridView2.Columns, and only columns present in the view are
        ' checked. A missing NAMA or GD stops at the first one found and moves focus to it. QTY,
        ' HARGA and TIPE_BARANG are never rejected, only defaulted.
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In GridView2.Columns
            If col.FieldName = "NAMA" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) = True Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView2.FocusedColumn = GridView2.Columns("NAMA")
                    Exit Sub
                End If
            End If
            If col.FieldName = "GD" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "GD")) = True Or view.GetRowCellValue(e.RowHandle, "GD").ToString = "" Then
                    e.Valid = False
                    MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView2.FocusedColumn = GridView2.Columns("GD")
                    Exit Sub
                End If
            End If
            If col.FieldName = "QTY" Then
                ' The cell text is converted to a number for the comparison, so a quantity of 0 or
                ' 0.5 becomes 1.
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "QTY")) = True OrElse view.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then
                    view.SetRowCellValue(e.RowHandle, "QTY", 1)
                End If
            End If
            If col.FieldName = "HARGA" Then
                ' Any price below 1, including a fraction such as 0.5, is written back as 0.
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "HARGA")) = True OrElse view.GetRowCellValue(e.RowHandle, "HARGA").ToString < 1 Then
                    view.SetRowCellValue(e.RowHandle, "HARGA", 0)
                End If
            End If
            ' Only a null type is defaulted to "K"; an empty string is left as it is.
            If col.FieldName = "TIPE_BARANG" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "TIPE_BARANG")) = True Then
                    view.SetRowCellValue(e.RowHandle, "TIPE_BARANG", "K")
                End If
            End If
        Next

        ' Totals are recomputed after the defaults above are written and before TOTAL is read
        ' below.
        Call HitTotalGrid2()

        ' dSisaKredit is the amount this row adds: the whole TOTAL for a new row. For an edited
        ' row it is the new TOTAL minus the TOTAL stored in TTUKARTAMBAHB under the same invoice
        ' and RECNUM, e.g. 150,000 now against 100,000 stored gives 50,000.
        Dim dSisaKredit As Double = 0
        If GridView2.IsNewItemRow(e.RowHandle) = True Then
            dSisaKredit = view.GetRowCellValue(e.RowHandle, "TOTAL")
        Else
            dSisaKredit = CDbl(view.GetRowCellValue(e.RowHandle, "TOTAL")) - CDbl(CELLULAR.GetFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & SqlText(view.GetRowCellValue(e.RowHandle, "RECNUM").ToString) & "'", "TOTAL", ""))
        End If

        ' A True result from BatasKreditSupplier rejects the row without any message from this
        ' method.
        If ModuleProject.BatasKreditSupplier(txtSupp.Text, dSisaKredit) = True Then
            e.Valid = False
            Exit Sub
        End If

        ' Whether the row is treated as new is decided by the focused row handle.
        If GridView2.IsNewItemRow(GridView2.FocusedRowHandle) Then '---insert baru
            ' Stock is only checked for items whose TRACKING is "2".
            If view.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
                Dim dStock As Double = GetStock(view.GetRowCellValue(e.RowHandle, "KLP").ToString, view.GetRowCellValue(e.RowHandle, "KODE").ToString, view.GetRowCellValue(e.RowHandle, "GD").ToString)
                Dim dSisaStock As Double = view.GetRowCellValue(e.RowHandle, "QTY")
                Dim dMinStock As Double
                ' Example: stock 10 and QTY 4 leaves 6, so the row passes. QTY 12 would leave -2,
                ' and the row is rejected with a message giving the remaining stock and the item
                ' unit from MBARANG.
                If dStock - dSisaStock < 0 Then
                    e.Valid = False
                    MsgBox("Persedian tidak mencukupi." & vbNewLine & "Sisa persediaan " & dStock & " " & CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "SATUAN", "") & " untuk Gudang " & view.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information, "Message")
                    GridView2.FocusedColumn = GridView2.Columns("QTY")
                    Exit Sub
                Else
                    ' The minimum stock check only warns; the row stays valid. With stock 10, QTY
                    ' 4 and MIN_STOCK 6, the remainder of 6 is at the limit and the warning shows.
                    ' A MIN_STOCK of 0 skips the check.
                    dMinStock = CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "MIN_STOCK", "")
                    If dMinStock > 0 Then
                        If dStock - dSisaStock <= dMinStock Then
                            MsgBox("Persedian Stok barang sudah melewati batas minumum stok, silahkan order barang kembali.", MsgBoxStyle.Information, "Message")
                        End If
                    End If
                End If
            End If

            ' The customer check runs only when KREDIT_LIMIT is positive. BATAS_KREDIT is then
            ' taken as the remaining limit and compared with HARGA times QTY, not with the row
            ' TOTAL. Example: 500,000 remaining against 3 × 200,000 gives -100,000 and triggers
            ' authorization.
            If CDbl(CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "KREDIT_LIMIT", "")) > 0 Then
                Dim dKreditLimit As Double = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "BATAS_KREDIT", "")
                Dim dQty As Double = view.GetRowCellValue(e.RowHandle, "QTY")
                Dim dHarga As Double = CDbl(view.GetRowCellValue(e.RowHandle, "HARGA")) * dQty
                Dim dTotal As Double = dKreditLimit - dHarga
                If dTotal < 0 Then
                    ' Each of the three MSYSTEM levels is compared case-insensitively with the
                    ' user level; an empty setting leaves its flag False.
                    Dim bLevelOk(2) As Boolean
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                        bLevelOk(0) = ModulGlobal.iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                    End If
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                        bLevelOk(1) = ModulGlobal.iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                    End If
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                        bLevelOk(2) = ModulGlobal.iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                    End If
                    ' If the user's level matches any configured level, the overrun only shows a
                    ' message and the row is accepted.
                    If bLevelOk(0) = False And bLevelOk(1) = False And bLevelOk(2) = False Then
                        ' A bAuthorized flag that is already set lets one row through and is then
                        ' cleared, so each overrun needs its own authorization.
                        If ModulGlobal.bAuthorized = False Then
                            ' Non-administrators get the authorization dialog, which names only
                            ' the AUTHORIZED level. The row edit is then cancelled whatever the
                            ' dialog returns, so the row has to be entered again.
                            If ModulGlobal.sUserName.ToUpper <> "ADMINISTRATOR" Then
                                With frmAuthorized.lblInfo
                                    .Text = "Sisa Kredit limit tidak mencukupi." & vbNewLine & "Sisa kredit limit sebesar Rp " & CDbl(dKreditLimit).ToString("#,##0") & " ,-" _
                                        & vbNewLine & "Masukkan password dengan level " & CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                End With
                                frmAuthorized.ShowDialog()
                                GridView2.CancelUpdateCurrentRow()
                                e.Valid = False
                                Exit Sub
                            Else
                                ' The ADMINISTRATOR user is only warned, and the row is accepted.
                                MsgBox("Sisa Kredit limit sudah melampaui batas." & vbNewLine & "Sisa kredit limit sebesar Rp " & CDbl(dKreditLimit).ToString("#,##0") & " ,-")
                            End If
                        Else
                            ModulGlobal.bAuthorized = False
                        End If
                    Else
                        MsgBox("Sisa Kredit limit sudah melampaui batas." & vbNewLine & "Sisa kredit limit sebesar Rp " & CDbl(dKreditLimit).ToString("#,##0") & " ,-")
                    End If
                End If
            End If
        Else
            If view.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
                Dim dStock As Double = GetStock(view.GetRowCellValue(e.RowHandle, "KLP").ToString, view.GetRowCellValue(e.RowHandle, "KODE").ToString, view.GetRowCellValue(e.RowHandle, "GD").ToString)
                ' The previous quantity is looked up by invoice, KLP and KODE rather than by
                ' RECNUM. Only the increase must be covered by stock: with stock 2, stored QTY 5
                ' and new QTY 8, the increase of 3 leaves -1 and the row is rejected. Edits get no
                ' minimum stock warning.
                Dim dHargaLama As Double = CELLULAR.GetFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND KLP='" & SqlText(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "QTY", "")
                Dim dQtyBaru As Double = CDbl(view.GetRowCellValue(e.RowHandle, "QTY")) - dHargaLama
                If dStock - dQtyBaru < 0 Then
                    e.Valid = False
                    MsgBox("Persedian tidak mencukupi." & vbNewLine & "Sisa persediaan " & dStock & " " & CELLULAR.GetFieldValue("MBARANG", "KLP='" & SqlText(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "SATUAN", "") & " untuk Gudang " & view.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information, "Message")
                    GridView2.FocusedColumn = GridView2.Columns("QTY")
                    Exit Sub
                End If
            End If

            If CDbl(CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "KREDIT_LIMIT", "")) > 0 Then
                Dim dKreditLimit As Double = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "BATAS_KREDIT", "")
                Dim dQty As Double = view.GetRowCellValue(e.RowHandle, "QTY")
                ' The old value uses HARGA from TJUALB for the same invoice and item, multiplied
                ' by the current QTY. Example: limit 100,000, old price 50,000, new price 80,000
                ' and QTY 2 give 100,000 + 100,000 - 160,000 = 40,000, so no authorization is
                ' needed.
                Dim dTotalLama As Double = CDbl(CELLULAR.GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND KLP='" & SqlText(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlText(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "HARGA", "")) * dQty
                Dim dHargaBaru As Double = CDbl(view.GetRowCellValue(e.RowHandle, "HARGA")) * dQty

                Dim dTotal As Double = dKreditLimit + dTotalLama - dHargaBaru
                If dTotal < 0 Then
                    Dim bLevelOk(2) As Boolean
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                        bLevelOk(0) = ModulGlobal.iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                    End If
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                        bLevelOk(1) = ModulGlobal.iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                    End If
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                        bLevelOk(2) = ModulGlobal.iLevelUser.ToUpper = CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                    End If
                    ' Authorization follows the same rules as for a new row, including the
                    ' one-shot bAuthorized flag and the cancelled edit after the dialog.
                    If bLevelOk(0) = False And bLevelOk(1) = False And bLevelOk(2) = False Then
                        If ModulGlobal.bAuthorized = False Then
                            If ModulGlobal.sUserName.ToUpper <> "ADMINISTRATOR" Then
                                With frmAuthorized.lblInfo
                                    .Text = "Sisa Kredit limit tidak mencukupi." & vbNewLine & "Sisa kredit limit sebesar Rp " & CDbl(dKreditLimit).ToString("#,##0") & " ,-" _
                                        & vbNewLine & "Masukkan password dengan level " & CELLULAR.GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                End With
                                frmAuthorized.ShowDialog()
                                GridView2.CancelUpdateCurrentRow()
                                e.Valid = False
                                Exit Sub
                            Else
                                MsgBox("Sisa Kredit limit sudah melampaui batas." & vbNewLine & "Sisa kredit limit sebesar Rp " & CDbl(dKreditLimit).ToString("#,##0") & " ,-")
                            End If
                        Else
                            ModulGlobal.bAuthorized = False
                        End If
                    Else
                        MsgBox("Sisa Kredit limit sudah melampaui batas." & vbNewLine & "Sisa kredit limit sebesar Rp " & CDbl(dKreditLimit).ToString("#,##0") & " ,-")
                    End If
                End If
            End If
        End If

    End Sub

End Class
