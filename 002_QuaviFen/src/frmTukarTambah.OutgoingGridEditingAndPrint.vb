' Handles the outgoing-goods grid (GridView2) of a trade-in invoice: saving edited rows, picking
' items, and printing the invoice. A product is chosen with PromptBRG2, which fills the grid row.
' When the row is committed, GridView2_RowUpdated saves it through SaveGridData2, which writes
' dtTrading2 back through daTrading2 and reloads the grid. It then does follow-up work that
' depends on the item's TRACKING value: serial-number entry or price updates for "1", cost (HPP)
' recalculation for "2". Stock and the customer's credit limit are then recomputed. Both print
' buttons run sp_createSNTukarTambah before showing the FTukarTambah report, and then reload the
' invoice.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR
Partial Public Class frmTukarTambah
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Every value is read from the focused row before SaveGridData2 runs, because that call
    ''' reloads the grid and the focused row can change. The sn* fields are form-level values read
    ''' elsewhere.
    ''' </summary>
    Private Sub GridView2_RowUpdated(sender As Object, e As RowObjectEventArgs) Handles GridView2.RowUpdated
        Dim bNewRow As Boolean = GridView2.IsNewItemRow(e.RowHandle)
        Dim sKLP As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KLP").ToString
        Dim sKode As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "KODE").ToString
        Dim sGD As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "GD").ToString
        Dim dQty As Double = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "QTY")
        Dim sTracking As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "TRACKING").ToString
        Dim dTotal As Double = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "TOTAL")
        Dim sNamaBrg As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "NAMA").ToString
        Dim sRecnum As String = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "RECNUM").ToString

        snHarga = GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "HARGA")
        snNota = Me.txtFaktur.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sGD
        Dim dHargaNet As Double = snHarga - (snHarga * (CDbl(GridView2.GetRowCellValue(GridView2.FocusedRowHandle, "DISC")) / 100))

        ' For an existing row, the quantity is read from the database before saving, so the cost
        ' logic below can compare the old quantity with the new one. It stays 0 for a new row.
        Dim dQtyLama As Double = 0
        If bNewRow = False Then
            dQtyLama = GetFieldValue("TTUKARTAMBAHB", "NO_FAKTUR='" & EscapeSqlText(Me.txtFaktur.Text) & "' AND RECNUM='" & EscapeSqlText(sRecnum) & "'", "QTY", "")
        End If

        ' Nothing below runs if saving failed or the row did not validate.
        If SaveGridData2() = False Then Return
        ' A new row has no RECNUM until it is saved. After the reload, the code takes it from the
        ' row at index RowCount - 2.
        If bNewRow = True Then
            sRecnum = GridView2.GetRowCellValue(GridView2.RowCount - 2, "RECNUM").ToString
        End If
        If bNewRow = True Then
            ' INPOS is set only when the row is inserted, using GetINPOS on the "KLP.KODE" key,
            ' for example "A.001".
            ExecuteSQL("UPDATE TTUKARTAMBAHB SET INPOS='" & EscapeSqlText(GetINPOS(sKLP & "." & sKode)) & "' WHERE RECNUM='" & EscapeSqlText(sRecnum) & "'")
        End If
        HitungTotal()
        With GridView2
            If sTracking = "1" Then 'SERIAL NUMBER
                If bNewRow = True Then
                    ' The IMEITEMP scratch rows for this session's RANDOM_ID are cleared, then
                    ' refilled with any serials already stored in TTUKARTAMBAHC for this invoice
                    ' line. GD is left blank. The serial dialog starts from this data.
                    ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                    sSQL = sSQL & "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TTUKARTAMBAHC WHERE NO_FAKTUR='" & EscapeSqlText(Me.txtFaktur.Text) & "' AND RECNUM_BARANG='" & EscapeSqlText(sRecnum) & "' ORDER BY RECNUM "
                    ExecuteSQL(sSQL)

                    ' frmNewSN is set up as the outgoing ("Keluar") trade-in serial form for this
                    ' item and invoice, then shown modally. After that it is set to Nothing, so
                    ' the next use gets a fresh default instance.
                    bCtrl_F4 = False
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Tukar Tambah [K]"
                    frmNewSN.sn_Form = frmNewSN.sForm.TTUKARTAMBAHC
                    frmNewSN.eTukarTambah = frmNewSN.enumTukarTambah.Keluar
                    frmNewSN.txtNamaBarang.Text = sNamaBrg
                    frmNewSN.txtNoFaktur.Text = Me.txtFaktur.Text
                    frmNewSN.ShowDialog()
                    frmNewSN = Nothing
                Else
                    ' On an edit, the new HARGA is copied onto every serial of this line in
                    ' STATUS_SN, matched by both SN and INPOS. It is written with the invariant
                    ' culture so the SQL always gets a dot decimal separator.
                    sSQL = "UPDATE STATUS_SN INNER JOIN " &
                       "(SELECT * FROM TTUKARTAMBAHC WHERE NO_FAKTUR='" & EscapeSqlText(Me.txtFaktur.Text) & "' AND RECNUM_BARANG='" & EscapeSqlText(sRecnum) & "') T1 " &
                       "ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS " &
                       "SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    ExecuteSQL(sSQL)
                    ExecuteSQL("CALL sp_HitungStock('" & EscapeSqlText(sToko) & "','" & EscapeSqlText(sKLP) & "','" & EscapeSqlText(sKode) & "')")
                    UpdateBatasKreditPelanggan(Me.txtPelanggan.Text)
                End If
            ElseIf sTracking = "2" Then 'NON SERIAL NUMBER
                ' For a new non-serial line, the cost is worked out by ProsesHPP_T2 for the
                ' entered quantity and stored on the line.
                If bNewRow = True Then
                    Dim dHPP_Baru As Double = ProsesHPP_T2(dQty, sKLP, sKode)
                    sSQL = "UPDATE TTUKARTAMBAHB SET HPP=" & dHPP_Baru & " WHERE RECNUM='" & EscapeSqlText(sRecnum) & "' "
                    ExecuteSQL(sSQL)

                Else
                    ' Cost is recomputed only when the quantity changed. ProsesHPP_T2Edit is given
                    ' the old quantity first. Only if it returns True is HPP reset to 0 and then
                    ' recalculated for the new quantity. For example, a change from 3 to 5 runs
                    ' the edit with 3, then the new calculation with 5.
                    If dQtyLama <> dQty Then
                        If ProsesHPP_T2Edit(dQtyLama, sKLP, sKode) Then
                            sSQL = "UPDATE TTUKARTAMBAHB SET HPP=0 WHERE RECNUM='" & EscapeSqlText(sRecnum) & "' "
                            ExecuteSQL(sSQL)

                            Dim dHPP_Baru As Double = ProsesHPP_T2(dQty, sKLP, sKode)
                            sSQL = "UPDATE TTUKARTAMBAHB SET HPP=" & dHPP_Baru & " WHERE RECNUM='" & EscapeSqlText(sRecnum) & "' "
                            ExecuteSQL(sSQL)
                        End If
                    End If
                End If
                ' Stock is recalculated for this store and item after the cost work. Items with
                ' any other tracking value only refresh the credit limit.
                ExecuteSQL("CALL sp_HitungStock('" & EscapeSqlText(sToko) & "','" & EscapeSqlText(sKLP) & "','" & EscapeSqlText(sKode) & "')")
                UpdateBatasKreditPelanggan(Me.txtPelanggan.Text)
            Else
                UpdateBatasKreditPelanggan(Me.txtPelanggan.Text)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns True only when the view accepted the current row and the adapter update finished. On
    ''' failure or an exception the function keeps its default of False, and any exception is shown
    ''' in a message box.
    ''' </summary>
    Private Function SaveGridData2() As Boolean
        Try
            Dim view As ColumnView = CType(Me.GridControl1.FocusedView, ColumnView)
            ' Closing the editor first pushes any value still being typed into the row before it
            ' is validated.
            view.CloseEditor()

            If view.UpdateCurrentRow() Then
                Dim commandBuilder1 As New MySqlCommandBuilder(daTrading2)
                ' OverwriteChanges builds the UPDATE without comparing the original values, so the
                ' row is written whatever is currently stored.
                commandBuilder1.ConflictOption = ConflictOption.OverwriteChanges
                daTrading2.UpdateCommand = commandBuilder1.GetUpdateCommand
                daTrading2.Update(dtTrading2)
                SaveGridData2 = True
            End If
            ' The grid is reloaded whether or not the row was accepted, but not after an
            ' exception.
            RefreshGrid(Me.txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string. The escaped result is meant to sit
    ''' inside single quotes in the SQL text.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal oText As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(oText))
    End Function

    ''' <summary>
    ''' Only works while the new-item row is focused. The chosen values fill that row.
    ''' </summary>
    Private Sub PromptBRG2()
        With GridView2
            If .IsNewItemRow(.FocusedRowHandle) = False Then Return
            If bAdaToko = True Then
                sAdaToko = Me.txtToko.Text
            End If
            ' Active items are listed with their summed stock. With multi-store on and a store
            ' other than "00", stock is limited to that store and a TOKO column is added. "00"
            ' sums all stores.
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
                   IIf(bMultiToko = True, IIf(Me.txtToko.Text = "00", "", ",'" & EscapeSqlText(Me.txtToko.Text) & "' AS TOKO"), "") &
                   " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
                   IIf(bMultiToko = True, IIf(Me.txtToko.Text = "00", "", "AND '" & EscapeSqlText(Me.txtToko.Text) & "'=B.TOKO"), "") &
                   " WHERE IFNULL(A.AKTIF,0)=1 GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" &
                   IIf(bMultiToko = True, IIf(Me.txtToko.Text = "00", "", ",B.TOKO"), "") &
                   ") TBA "

            ' The column order sets the sValues indexes: 0 NAMA, 2 TRACKING, 6 KODE, 7 KLP, 8
            ' SATUAN. Kode, KLP and Satuan have width 0, and Toko shows only when bAdaToko is set.
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", {"Nama Barang", "P/N", " ", "Stock", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False, {"NAMA"}, {350, 100, 20, 60, 90, 90, 0, 0, 0, 60}, {True, False, True, True, True, True, False, False, False, IIf(bAdaToko = True, True, False)}, False) = True Then
                ' Items with tracking "4" are refused for this grid.
                If sValues(2) = "4" Then
                    MsgBox("Invalid Tracking 4", MsgBoxStyle.Information)
                    Exit Sub
                End If
                bPromptGrid = True
                If .IsNewItemRow(.FocusedRowHandle) = True Then
                    bPromptGrid = True
                    .AddNewRow()
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NAMA"), sValues(0))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TRACKING"), sValues(2))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KODE"), sValues(6))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KLP"), sValues(7))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("SATUAN"), sValues(8))
                    ' The price is set to the item's HBELI from MBARANG, not to the HJUAL shown in
                    ' the prompt. Discount and total start at 0 and quantity at 1.
                    .SetRowCellValue(.FocusedRowHandle, .Columns("HARGA"), GetFieldValue("MBARANG", "KLP='" & EscapeSqlText(sValues(7)) & "' AND KODE='" & EscapeSqlText(sValues(6)) & "'", "HBELI", ""))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("DISC"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NILAI_DISC"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TOTAL"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("QTY"), "1")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NO_FAKTUR"), Me.txtFaktur.Text)
                    ' The warehouse is the logged-in user's GD from MLOGIN. If that is empty, the
                    ' system default GD1 is used.
                    .SetRowCellValue(.FocusedRowHandle, .Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & EscapeSqlText(sUserName) & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & EscapeSqlText(sUserName) & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD1", "").ToString))
                    bPromptGrid = True
                    ' bPromptGrid stays True while the row is filled and committed, and is cleared
                    ' at the end.
                    .UpdateCurrentRow()
                Else
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NAMA"), sValues(0))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TRACKING"), sValues(2))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KODE"), sValues(6))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KLP"), sValues(7))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("SATUAN"), sValues(8))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("HARGA"), GetFieldValue("MBARANG", "KLP='" & EscapeSqlText(sValues(7)) & "' AND KODE='" & EscapeSqlText(sValues(6)) & "'", "HBELI", ""))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("DISC"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NILAI_DISC"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TOTAL"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("QTY"), "1")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NO_FAKTUR"), Me.txtFaktur.Text)
                    .SetRowCellValue(.FocusedRowHandle, .Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & EscapeSqlText(sUserName) & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & EscapeSqlText(sUserName) & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD1", "").ToString))
                End If
                ' The same fields are written into the focused row in place, without adding a row.
                .FocusedColumn = .Columns("NAMA")
                bPromptGrid = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' The button or F1 on the first grid's name editor opens PromptBRG.
    ''' </summary>
    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then PromptBRG()
    End Sub

    ''' <summary>
    ''' The button or F1 on this grid's name editor opens PromptBRG2.
    ''' </summary>
    Private Sub reLookNama2_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama2.ButtonClick
        PromptBRG2()
    End Sub

    Private Sub reLookNama2_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama2.KeyDown
        If e.KeyCode = Keys.F1 Then PromptBRG2()
    End Sub

    ''' <summary>
    ''' Closing the media panel moves focus back to SimpleButton5.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Me.panelMedia.Visible = False
        Me.SimpleButton5.Focus()
    End Sub
    ''' <summary>
    ''' Prints the trade-in invoice with a blank sSN field plus the store's name, address, phone,
    ''' fax, and a city-and-date line built from MSYSTEM.KOTA and the current day, month name and
    ''' year.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton5.Click
        Dim sNoFaktur As String = Me.txtFaktur.Text
        Me.PanelCetak.Visible = False
        Me.panelMedia.Visible = True
        Me.cmdCetak.Focus()
        Dim sFields() As String = {"sSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sKota"}
        Dim sValues() As String = {"", AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, GetFieldValue("MSYSTEM", "", "KOTA", "") & " , " & Now.Day & " " & GetNamaBulan(Now.Month) & " " & Now.Year}
        ' sp_createSNTukarTambah is called with 'N' before the report opens, and the report is
        ' filtered on NO_FAKTUR.
        ExecuteSQL("call sp_createSNTukarTambah('" & EscapeSqlText(Me.txtFaktur.Text) & "','N')")
        ShowReportRibbon(Application.StartupPath & "\Report\FTukarTambah.repx", "[NO_FAKTUR] = '" & sNoFaktur & "'", sFields, sValues, "Print Faktur Pembelian", bPrint, True, "", "", Nothing, Nothing, eJTrans.TukarTambah, Me.txtFaktur.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        ' bPrint is cleared after printing, and the invoice is reloaded.
        bPrint = False
        RefreshData(Me.txtFaktur.Text)
    End Sub
    ''' <summary>
    ''' Like SimpleButton5, but without the sSN field. It also attaches FTukarTambahList.repx as a
    ''' second report with the same NO_FAKTUR filter, uses empty subreport arrays, and has a
    ''' different title.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton4.Click
        Dim sNoFaktur As String = Me.txtFaktur.Text
        Me.PanelCetak.Visible = False
        Me.panelMedia.Visible = True
        Me.cmdCetak.Focus()
        Dim sReportName As String = ""
        Dim sFields() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sKota"}
        Dim sValues() As String = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, GetFieldValue("MSYSTEM", "", "KOTA", "") & " , " & Now.Day & " " & GetNamaBulan(Now.Month) & " " & Now.Year}
        Dim sSubReportFile() As String = {}
        Dim sSubPesanWhere() As String = {}
        ExecuteSQL("call sp_createSNTukarTambah('" & EscapeSqlText(Me.txtFaktur.Text) & "','N')")
        ShowReportRibbon(Application.StartupPath & "\Report\FTukarTambah.repx", "[NO_FAKTUR] = '" & sNoFaktur & "'", sFields, sValues, "Print Faktur Tukar Tambah", bPrint, False, Application.StartupPath & "\Report\FTukarTambahList.repx", "[NO_FAKTUR] = '" & sNoFaktur & "'", sSubReportFile, sSubPesanWhere, eJTrans.TukarTambah, Me.txtFaktur.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        RefreshData(Me.txtFaktur.Text)
    End Sub
End Class
