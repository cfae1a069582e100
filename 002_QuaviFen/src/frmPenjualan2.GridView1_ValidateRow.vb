' Validates a detail row of the invoice grid before it is committed, and rejects it by setting
' e.Valid to False. The invoice's header row must already exist in TJUALA. After that, the
' one-shot flags bEscGrid and bPromptGrid can veto a pass, required cells and the warehouse code
' are checked, and an empty QTY or HARGA gets a default. Then come the price checks (against last
' purchase cost and against a minimum selling price), a customer credit call, and stock and
' credit-limit checks; for saved rows these count only the change from the row stored in TJUALB.
' Price and credit breaches can be passed by a matching user level, by the ADMINISTRATOR user, or
' by a one-time bAuthorized flag that this handler clears after use.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports BELREVEX.CELLULAR
Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Grid Events"

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each backslash and each single
    ''' quote, so a'b becomes a''b. Nothing gives an empty string, so the filter then compares
    ''' against ''. Every value spliced into the lookup filters below goes through this.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As Object) As String
        If value Is Nothing Then Return ""
        Return value.ToString.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Raised when a row's edits are about to be committed. Any path that sets e.Valid to False
    ''' stops the commit, and most of those paths also leave the handler at once.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow

        ' Without a header row for this invoice number, the edit is thrown away with
        ' CancelUpdateCurrentRow rather than left open for correction.
        If bValidFieldValue("TJUALA", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", vbExclamation + vbOKOnly, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        Dim View As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)


        ' bEscGrid and bPromptGrid are set outside this handler. Each one rejects exactly one
        ' validation pass and is cleared here, so the next pass runs the full checks.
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

        ' The checks follow the order of GridView1.Columns and run only for columns that are in
        ' it, so a check whose column is absent is skipped. The first failing required field moves
        ' focus to its column and ends the handler.
        For Each column As GridColumn In GridView1.Columns

            If column.FieldName = "NAMA" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "NAMA")) Or View.GetRowCellValue(e.RowHandle, "NAMA").ToString.Trim = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If

            If column.FieldName = "GD" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "GD")) Or View.GetRowCellValue(e.RowHandle, "GD").ToString.Trim = "" Then
                    e.Valid = False
                    MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("GD")
                    Exit Sub
                ElseIf sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bMultiCabang = False Then
                        ' When MLOGIN_GD is "0", the user must be linked in MLOGIN_GD to this
                        ' warehouse or to the code SG; a link to SG passes any warehouse. Any
                        ' other setting only requires the code to exist in MGUDANG.
                        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "GD")) & "' AND UID='" & EscapeSql(sUserName) & "'") = False Then
                                If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & EscapeSql(sUserName) & "'") = False Then
                                    e.Valid = False
                                    MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                    GridView1.FocusedColumn = GridView1.Columns("GD")
                                    Exit Sub
                                End If

                            End If
                        Else
                            If bValidFieldValue("MGUDANG", "KODE='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "GD")) & "'") = False Then
                                e.Valid = False
                                MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                GridView1.FocusedColumn = GridView1.Columns("GD")
                                Exit Sub
                            End If
                        End If
                    Else
                        ' In multi-branch mode the code must exist in MGUDANG and, unless bAdaToko
                        ' is True, must belong to the branch in sToko.
                        If bValidFieldValue("MGUDANG", "KODE='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "GD")) & "' " & IIf(bAdaToko = True, "", "AND CABANG='" & EscapeSql(sToko) & "'") & "") = False Then
                            e.Valid = False
                            MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                            GridView1.FocusedColumn = GridView1.Columns("GD")
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' QTY is never rejected here: an empty or below-1 value is replaced by 1, so 0.5 or -3
            ' becomes 1. Text that is not a number makes CDbl throw.
            If column.FieldName = "QTY" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "QTY")) OrElse CDbl(View.GetRowCellValue(e.RowHandle, "QTY").ToString.Trim) < 1 Then
                    View.SetRowCellValue(e.RowHandle, "QTY", 1)
                End If
            End If

            ' An empty price becomes 0, and the CDbl conversions of HARGA further down rely on
            ' that.
            If column.FieldName = "HARGA" Then
                If IsDBNull(View.GetRowCellValue(e.RowHandle, "HARGA")) Then
                    View.SetRowCellValue(e.RowHandle, "HARGA", 0)
                End If
            End If

        Next

        ' For TRACKING 1 or 2, a price below the last purchase cost from HargaBeliAkhir needs
        ' authorization. For example, cost 10,000 with price 9,500 enters the check; price 10,000
        ' does not.
        If View.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "1" Or View.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
            Dim dHPPakhir = HargaBeliAkhir(View.GetRowCellValue(e.RowHandle, "KLP").ToString, View.GetRowCellValue(e.RowHandle, "KODE").ToString)
            If dHPPakhir > CDbl(View.GetRowCellValue(e.RowHandle, "HARGA")) Then
                ' bAut(i) is True when the user's level equals AUTHORIZED, AUTHORIZED2 or
                ' AUTHORIZED3, compared case-insensitively. A blank setting leaves its slot False,
                ' so a blank setting never grants anything.
                Dim bAut As Boolean() = New Boolean(2) {}
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                    bAut(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                    bAut(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                End If
                If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                    bAut(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                End If

                ' If no level matches, a pending bAuthorized lets this one pass and is consumed.
                ' Otherwise, anyone except the ADMINISTRATOR user or the ADMIN level gets the
                ' frmAuthorized dialog and the row is rejected; those two only see a warning. A
                ' user with a matching level also just sees the warning.
                If bAut(0) = False And bAut(1) = False And bAut(2) = False Then
                    If bAuthorized = False Then

                        If sUserName.ToUpper <> "ADMINISTRATOR" And iLevelUser.ToUpper <> "ADMIN" Then
                            frmAuthorized.lblInfo.Text = "Harga jual = " & CDbl(View.GetRowCellValue(e.RowHandle, "HARGA")).ToString("#,#0") & " lebih kecil dari Harga HPP = " & dHPPakhir.ToString("#,#0") & vbCrLf & _
                                "Hal ini akan mengakibatkan minus pada Laba/Rugi." & vbCrLf & _
                                    "Apakah data tetap ingin disimpan?" & vbCrLf & _
                                    "Masukkan password dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                            frmAuthorized.ShowDialog()
                            e.Valid = False
                            Exit Sub
                        Else
                            MsgBox("Harga jual = " & CDbl(View.GetRowCellValue(e.RowHandle, "HARGA")).ToString("#,#0") & " lebih kecil dari Harga HPP = " & dHPPakhir.ToString("#,#0") & vbCrLf & _
                                    "Hal ini akan mengakibatkan minus pada Laba/Rugi.", MsgBoxStyle.Information)
                        End If
                    Else
                        bAuthorized = False
                    End If
                Else
                    MsgBox("Harga jual = " & CDbl(View.GetRowCellValue(e.RowHandle, "HARGA")).ToString("#,#0") & " lebih kecil dari Harga HPP = " & dHPPakhir.ToString("#,#0") & vbCrLf & _
                                        "Hal ini akan mengakibatkan minus pada Laba/Rugi.", MsgBoxStyle.Information)
                End If
            End If
        End If

        ' dQtyPakai holds a price amount, not a quantity. For a new row it is the full HARGA. For
        ' a saved row it is the new HARGA minus the HARGA saved in TJUALB; for example, 12,000 now
        ' against 10,000 saved gives 2,000.
        Dim dQtyPakai As Double = 0
        If GridView1.IsNewItemRow(e.RowHandle) Then
            dQtyPakai = View.GetRowCellValue(e.RowHandle, "HARGA")
        Else
            dQtyPakai = CDbl(View.GetRowCellValue(e.RowHandle, "HARGA")) - CDbl(GetFieldValue("TJUALB", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND KLP='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KLP")) & "' AND KODE='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KODE")) & "'", "HARGA", ""))
        End If
        ' BatasKreditPelanggan is called for every TRACKING value except 1. A False result rejects
        ' the row, and no message is shown by this handler.
        If View.GetRowCellValue(e.RowHandle, "TRACKING").ToString <> "1" Then
            If Not BatasKreditPelanggan(txtPelanggan.Text, dQtyPakai) Then
                e.Valid = False
                Exit Sub
            End If
        End If

        ' Totals are recalculated only after the row has passed every check above. The rejections
        ' below can still happen after this call.
        HitTotalGrid()

        Dim dHargaMin As Double = 0
        ' The minimum price comes from the customer's price group when MPELANGGAN.KLP_HARGA is set
        ' (MKLPHARGA.STD_JUAL for this item). Otherwise it comes from MBARANG.MIN_JUAL; an item
        ' without one of these values is compared against 0.
        If GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString <> "" Then
            dHargaMin = GetFieldValue("MKLPHARGA", "KODE_HARGA='" & EscapeSql(GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "KLP_HARGA", "")) & "' AND KLP='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KLP")) & "' AND KODE='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KODE")) & "'", "STD_JUAL", "")
        Else
            dHargaMin = GetFieldValue("MBARANG", "KLP='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KLP")) & "' AND KODE='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KODE")) & "'", "MIN_JUAL", "")
        End If

        ' The compared price is read from the focused row. The override rules match the cost
        ' check, except that only the ADMINISTRATOR user is exempt here; the ADMIN level is not.
        If CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) < dHargaMin Then
            Dim bAut As Boolean() = New Boolean(2) {}
            If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                bAut(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
            End If
            If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                bAut(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
            End If
            If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                bAut(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
            End If

            If bAut(0) = False And bAut(1) = False And bAut(2) = False Then
                If bAuthorized = False Then

                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        frmAuthorized.lblInfo.Text = "Harga lebih kecil dari harga minimum. " & _
                                "Masukkan password dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                        frmAuthorized.ShowDialog()
                        e.Valid = False
                        Exit Sub
                    Else
                        MsgBox("Harga lebih kecil dari harga minimum.")
                    End If
                Else
                    bAuthorized = False
                End If
            Else
                MsgBox("Harga lebih kecil dari harga minimum.")
            End If
        End If

        ' Whether the row is new is judged from the focused row. New rows check the full quantity
        ' and the full line value; saved rows, in the Else branch, check only the change from
        ' TJUALB.
        If GridView1.IsNewItemRow(Me.GridView1.FocusedRowHandle) Then

            If View.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
                ' Stock is per item and warehouse. For example, 10 on hand with QTY 12 gives -2,
                ' and the row is rejected with a message showing the remaining stock and the unit
                ' from MBARANG.SATUAN.
                Dim dQtyStd = GetStock(View.GetRowCellValue(e.RowHandle, "KLP").ToString, View.GetRowCellValue(e.RowHandle, "KODE").ToString, View.GetRowCellValue(e.RowHandle, "GD").ToString)
                Dim dQBrg As Double = CDbl(View.GetRowCellValue(e.RowHandle, "QTY"))
                If dQtyStd - dQBrg < 0 Then
                    e.Valid = False
                    MsgBox("Persedian tidak mencukupi." & vbCrLf & _
                           "Sisa persediaan " & dQtyStd & " " & GetFieldValue("MBARANG", "KLP='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KLP")) & "' AND KODE='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KODE")) & "'", "SATUAN", "") & " untuk Gudang " & View.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                    Exit Sub
                End If
                ' The minimum-stock alert only warns. With MIN_STOCK 6, stock 10 and QTY 4, the
                ' remainder is 6, which is at the limit, so it warns. A MIN_STOCK of 0 turns the
                ' alert off.
                Dim dSMin As Double = GetFieldValue("MBARANG", "KLP='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KLP")) & "' AND KODE='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KODE")) & "'", "MIN_STOCK", "")
                If dSMin > 0 Then
                    If dQtyStd - dQBrg <= dSMin Then
                        MsgBox("Persedian Stok barang sudah melewati batas minumum stok, silahkan order barang kembali.", MsgBoxStyle.Information, "Message")
                    End If
                End If
            End If

            ' A positive KREDIT_LIMIT on the customer turns the limit check on. BATAS_KREDIT is
            ' compared with HARGA times QTY; for example, 50,000 left against 3 x 20,000 gives
            ' -10,000 and needs authorization.
            If CDbl(GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "KREDIT_LIMIT", "")) > 0 Then
                Dim dBatasKredit As Double = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "BATAS_KREDIT", "")
                Dim dQtyBeli As Double = View.GetRowCellValue(e.RowHandle, "QTY")
                Dim dNilaiPakai As Double = CDbl(View.GetRowCellValue(e.RowHandle, "HARGA")) * dQtyBeli

                If dBatasKredit - dNilaiPakai < 0 Then
                    Dim bAut As Boolean() = New Boolean(2) {}
                    If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                        bAut(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                    End If
                    If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                        bAut(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                    End If
                    If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                        bAut(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                    End If

                    ' The override rules match the minimum-price check. Here a rejection also
                    ' throws away the row edit with CancelUpdateCurrentRow.
                    If bAut(0) = False And bAut(1) = False And bAut(2) = False Then
                        If bAuthorized = False Then
                            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                frmAuthorized.lblInfo.Text = "Sisa Kredit limit tidak mencukupi." & vbCrLf & _
                                        "Sisa kredit limit sebesar Rp " & dBatasKredit.ToString("#,##0") & " ,-" & vbCrLf & _
                                        "Masukkan password dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                frmAuthorized.ShowDialog()
                                GridView1.CancelUpdateCurrentRow()
                                e.Valid = False
                            Else
                                MsgBox("Sisa Kredit limit sudah melampaui batas." & vbCrLf & _
                                       "Sisa kredit limit sebesar Rp " & dBatasKredit.ToString("#,##0") & " ,-")
                            End If
                        Else
                            bAuthorized = False
                        End If
                    Else
                        MsgBox("Sisa Kredit limit sudah melampaui batas." & vbCrLf & _
                                       "Sisa kredit limit sebesar Rp " & dBatasKredit.ToString("#,##0") & " ,-")
                    End If
                End If
            End If
        Else
            ' Only the extra quantity has to be in stock. For example, saved 3, now 5 and stock 1
            ' gives a need of 2, and the row is rejected. Lowering the quantity makes the need
            ' negative.
            If View.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
                Dim dQtyStd = GetStock(View.GetRowCellValue(e.RowHandle, "KLP").ToString, View.GetRowCellValue(e.RowHandle, "KODE").ToString, View.GetRowCellValue(e.RowHandle, "GD").ToString)
                Dim dQBrgLama As Double = GetFieldValue("TJUALB", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND KLP='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KLP")) & "' AND KODE='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KODE")) & "'", "QTY", "")
                Dim dQBrg As Double = CDbl(View.GetRowCellValue(e.RowHandle, "QTY")) - dQBrgLama
                If dQtyStd - dQBrg < 0 Then
                    e.Valid = False
                    MsgBox("Persedian tidak mencukupi." & vbCrLf & _
                           "Sisa persediaan " & dQtyStd & " " & GetFieldValue("MBARANG", "KLP='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KLP")) & "' AND KODE='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KODE")) & "'", "SATUAN", "") & " untuk Gudang " & View.GetRowCellValue(e.RowHandle, "GD").ToString & ".", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                    Exit Sub
                End If
            End If

            If CDbl(GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "KREDIT_LIMIT", "")) > 0 Then
                Dim dBatasKredit As Double = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan.Text) & "'", "BATAS_KREDIT", "")
                Dim dQtyBeli As Double = View.GetRowCellValue(e.RowHandle, "QTY")
                ' The old value uses the saved price times the saved quantity. Remaining credit
                ' gets this back before the new value is charged.
                Dim dNilaiLama As Double = CDbl(GetFieldValue("TJUALB", "NO_FAKTUR='" & EscapeSql(txtFaktur.Text) & "' AND KLP='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KLP")) & "' AND KODE='" & EscapeSql(View.GetRowCellValue(e.RowHandle, "KODE")) & "'", "HARGA*QTY", ""))
                Dim dNilaiPakai As Double = CDbl(View.GetRowCellValue(e.RowHandle, "HARGA")) * dQtyBeli

                ' For example, 50,000 left, a saved line of 30,000 and an edited line of 90,000
                ' give 50,000 + 30,000 - 90,000 = -10,000, which needs authorization.
                If dBatasKredit + dNilaiLama - dNilaiPakai < 0 Then
                    Dim bAut As Boolean() = New Boolean(2) {}
                    If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                        bAut(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                    End If
                    If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                        bAut(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                    End If
                    If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                        bAut(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                    End If

                    ' The override rules match the new-row credit check. A rejection throws away
                    ' the edit and ends the handler.
                    If bAut(0) = False And bAut(1) = False And bAut(2) = False Then
                        If bAuthorized = False Then

                            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                frmAuthorized.lblInfo.Text = "Sisa Kredit limit tidak mencukupi." & vbCrLf & _
                                "Sisa kredit limit sebesar Rp " & dBatasKredit.ToString("#,##0") & " ,-" & vbCrLf & _
                                "Masukkan password dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                frmAuthorized.ShowDialog()
                                GridView1.CancelUpdateCurrentRow()
                                e.Valid = False
                                Exit Sub
                            Else
                                MsgBox("Sisa Kredit limit sudah melampaui batas." & vbCrLf & _
                                       "Sisa kredit limit sebesar Rp " & dBatasKredit.ToString("#,##0") & " ,-")
                            End If
                        Else
                            bAuthorized = False
                        End If
                    Else
                        MsgBox("Sisa Kredit limit sudah melampaui batas." & vbCrLf & _
                                       "Sisa kredit limit sebesar Rp " & dBatasKredit.ToString("#,##0") & " ,-")
                    End If
                End If

            End If
        End If


    End Sub

#End Region


End Class
