' Handles line editing for a return document whose header is in TRETURJUAL2A, whose lines are in
' TRETURJUAL2B and whose serials are in TRETURJUAL2C. ValidateRow refuses any line until the
' header row exists. It then checks the item and warehouse, defaults the quantity, and for
' tracking code "2" rejects edits whose stock arithmetic goes negative. RowUpdated then saves the
' grid through SaveGridData and recomputes totals. Depending on the tracking code, it opens the
' serial dialog, reprices stored serials or reruns the stock procedure, and finally rewrites the
' header through SimpanData. The form-level flags bEscGrid and bPromptGrid let one validation pass
' be rejected silently.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Base
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraPrinting

Partial Public Class frmReturPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for a quoted MySQL literal. Backslashes are doubled first so the escape
    ''' character itself survives, then quotes are doubled, e.g. AB'C becomes AB''C. Nothing yields
    ''' an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        ' A line cannot be stored before its header row exists. CancelUpdateCurrentRow discards
        ' the pending edit so the grid does not keep the rejected values.
        If Not bValidFieldValue("TRETURJUAL2A", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", vbExclamation + vbOKOnly, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        If GridView1.IsNewItemRow(e.RowHandle) Then
        End If

        Dim view As ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        ' Each flag rejects exactly one validation with no message and is cleared, so the next
        ' validation runs the normal checks.
        If bEscGrid = True Then
            bEscGrid = False
            e.Valid = False

        ElseIf bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False

        Else
            ' The checks run only for columns present in the view, so a column removed from the
            ' grid is not validated.
            For Each column As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                If column.FieldName = "NAMA" Then
                    If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                        e.Valid = False
                        MsgBox("Barang tidak boleh kosong.", vbInformation + vbOKOnly, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("NAMA")
                        Exit Sub
                    End If
                End If
                If column.FieldName = "GD" Then
                    If IsDBNull(view.GetRowCellValue(e.RowHandle, "GD")) Or view.GetRowCellValue(e.RowHandle, "GD").ToString = "" Then
                        e.Valid = False
                        MsgBox("Gudang tidak boleh kosong.", vbInformation + vbOKOnly, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("GD")
                        Exit Sub
                    Else
                        ' Warehouse permission. The administrator skips it. In single-branch mode
                        ' with MSYSTEM.MLOGIN_GD = "0", the user needs a MLOGIN_GD row for this
                        ' warehouse or for 'SG'. Otherwise the code only has to exist in MGUDANG.
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If Not bMultiCabang Then
                                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                                    If Not bValidFieldValue("MLOGIN_GD", "GD='" & SqlText(view.GetRowCellValue(e.RowHandle, "GD").ToString) & "' AND UID='" & SqlText(sUserName) & "'") Then
                                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                                            e.Valid = False
                                            MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", vbInformation + vbOKOnly, "Pesan")
                                            GridView1.FocusedColumn = GridView1.Columns("GD")
                                            Exit Sub
                                        End If
                                    End If
                                Else
                                    If Not bValidFieldValue("MGUDANG", "KODE='" & SqlText(view.GetRowCellValue(e.RowHandle, "GD").ToString) & "'") Then
                                        e.Valid = False
                                        MsgBox("Salah pengisian di kolom gudang.", vbInformation + vbOKOnly, "Pesan")
                                        GridView1.FocusedColumn = GridView1.Columns("GD")
                                        Exit Sub
                                    End If

                                End If
                            Else
                                ' In multi-branch mode the warehouse must exist in MGUDANG, and
                                ' unless bAdaToko is set it must also belong to the session branch
                                ' sToko.
                                If Not bValidFieldValue("MGUDANG", "KODE='" & SqlText(view.GetRowCellValue(e.RowHandle, "GD").ToString) & "' " & IIf(bAdaToko, "", "AND CABANG='" & SqlText(sToko) & "'") & "") Then
                                    e.Valid = False
                                    MsgBox("Salah pengisian di kolom gudang.", vbInformation + vbOKOnly, "Pesan")
                                    GridView1.FocusedColumn = GridView1.Columns("GD")
                                    Exit Sub
                                End If
                            End If
                        End If

                    End If

                End If
                If column.FieldName = "QTY" Then
                    ' An empty or too-small quantity is silently replaced by 1 rather than
                    ' rejected.
                    If IsDBNull(view.GetRowCellValue(e.RowHandle, "QTY")) OrElse view.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then
                        view.SetRowCellValue(e.RowHandle, "QTY", 1)
                    End If
                End If
            Next column

            ' Totals are refreshed before the stock check. The new-item row leaves here because it
            ' has no stored quantity to compare against.
            HitTotalGrid()
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                Exit Sub
            End If

            ' For tracking "2", the edited quantity is added to the current stock minus the stored
            ' quantity. With stock 2, stored 5 and edited 1 this gives 1 + (2 - 5) = -2, so the
            ' edit is refused.
            If view.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
                Dim dblStock, dblQty, nTotal As Double
                dblStock = GetStock(view.GetRowCellValue(e.RowHandle, "KLP").ToString, view.GetRowCellValue(e.RowHandle, "KODE").ToString, view.GetRowCellValue(e.RowHandle, "GD").ToString)
                dblQty = CDbl(GetFieldValue("TRETURJUAL2B", "RECNUM='" & SqlText(view.GetRowCellValue(e.RowHandle, "RECNUM").ToString) & "'", "QTY", ""))
                nTotal = CDbl(view.GetRowCellValue(e.RowHandle, "QTY")) + (dblStock - dblQty)
                If nTotal < 0 Then
                    e.Valid = False
                    MsgBox("Tidak bisa rubah. Karena akan menyebabkan Qty minus.", vbInformation + vbOKOnly, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                    Exit Sub
                End If
            End If


        End If
    End Sub
    ''' <summary>
    ''' Runs after a row is committed. Values are read from the focused row before SaveGridData
    ''' reloads the grid and changes what the handles point to.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim bNew As Boolean = GridView1.IsNewItemRow(e.RowHandle)

        Dim sKlp, sKode, sTracking, sGudang, sNama, sRecnum As String
        Dim nHarga, nTotal, nDisc, nQty, dblQtyLama As Double
        sKlp = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        sGudang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        nQty = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        nTotal = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
        sNama = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        sRecnum = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        ' The price, document number, group, code and warehouse are left in form-level fields for
        ' use outside this method.
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")

        snNota = txtFaktur.Text
        snKLP = sKlp
        snKode = sKode
        snGD = sGudang

        Dim dblHargaNetto As Double
        ' Net price is the price less the DISC percentage, e.g. 200 with DISC 10 gives 180.
        dblHargaNetto = snHarga - (snHarga * (GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC") / 100))

        ' For an existing line, the quantity stored before this save is read from the database. A
        ' new line keeps 0.
        dblQtyLama = 0
        If Not bNew Then
            dblQtyLama = GetFieldValue("TRETURJUAL2B", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnum) & "'", "QTY", "")
        End If


        ' If the grid could not be saved, nothing downstream (serials, stock, header) is touched.
        If Not SaveGridData() Then Exit Sub
        If bNew Then
            ' A new line receives its RECNUM only when saved, so it is read back from the reloaded
            ' grid.
            sRecnum = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
        End If
        txtRecnum.Text = sRecnum
        HitungTotal()
        With GridView1
            ' Tracking "1" lines carry serials. If a new line is not found in TRETURJUAL2B after
            ' the save, the grid is reloaded and no dialog opens.
            If sTracking = "1" Then 'SN
                If bNew Then
                    If bValidFieldValue("TRETURJUAL2B", "RECNUM='" & SqlText(sRecnum) & "'") = False Then
                        RefreshGrid(txtFaktur.Text, "")
                        Exit Sub
                    End If

                    ' The serial dialog runs modally with this line's RECNUM and the TRETURJUAL2C
                    ' mode. Clearing the default instance afterwards makes the next use start from
                    ' a fresh form.
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Retur Jual 2"
                    frmNewSN.sn_Form = frmNewSN.sForm.TRETURJUAL2C
                    frmNewSN.txtNamaBarang.Text = sNama
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    My.Forms.frmNewSN = Nothing
                Else
                    ' For an existing serial line, STATUS_SN rows matching this line's
                    ' TRETURJUAL2C serials on SN and INPOS get the new price. Invariant culture
                    ' keeps the decimal point as '.' in the SQL text.
                    sSQL = "UPDATE STATUS_SN INNER JOIN (SELECT * FROM TRETURJUAL2C WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlText(sRecnum) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    ExecuteSQL(sSQL)
                End If
            ElseIf sTracking = "2" Then
                ' Tracking "2" and "4" rerun the stock procedure for the session shop, group and
                ' code. Every branch refreshes the customer's credit limit.
                ExecuteSQL("CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(sKlp) & "','" & SqlText(sKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            ElseIf sTracking = "4" Then
                ExecuteSQL("CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(sKlp) & "','" & SqlText(sKode) & "')")
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            Else
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            End If
        End With
        ' The header is rewritten after each line save, taking the current values of the form's
        ' header fields.
        bEdit = True
        SimpanData()

    End Sub
    ''' <summary>
    ''' Returns True only when the row was posted and the adapter update ran. Otherwise it returns
    ''' False, including when an exception is shown. The grid is reloaded whenever no exception
    ''' occurs.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim view As ColumnView = CType(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            ' CloseEditor pushes the value still in the active cell editor into the row before the
            ' row is posted.
            view.CloseEditor()
            If view.UpdateCurrentRow Then
                Dim Builder As New MySql.Data.MySqlClient.MySqlCommandBuilder(daTrading)
                ' OverwriteChanges builds the UPDATE with only the key in its WHERE clause, so the
                ' grid values replace whatever is in the database.
                Builder.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = Builder.GetUpdateCommand
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If
            RefreshGrid(txtFaktur.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Writes the header to TRETURJUAL2A: the first save of a new return inserts it (print count
    ''' 0, the session shop and the creating user), every later save updates it.
    ''' </summary>
    Private Sub SimpanData()
        ' Values bind by position to @p0..@p16. Now (@p14) and sToko (@p16) are used only by the
        ' INSERT. CABANG takes txtToko when bAdaToko is set, otherwise sToko.
        Dim oNilai() As Object = {txtRef.Text, IIf(bAdaToko, txtToko.Text, sToko), dtTgl.DateTime, dtTgl2.DateTime, txtTerm.Value, dtJTGL.DateTime,
                                  txtPelanggan.Text, txtSalesman.Text, txtKet.Text, txtPpnPersen.Value, txtPpn.Value, txtLain2.Value, txtNetto.Value,
                                  sUserName, Now, txtFaktur.Text, sToko}
        ' Zero affected rows means no header exists for this number yet, so the same values are
        ' inserted instead.
        If ExecuteSQLParam("UPDATE TRETURJUAL2A SET REF=@p0,CABANG=@p1,TGL=@p2,TGL2=@p3,TERM=@p4,JTGL=@p5,PELANGGAN=@p6,SALESMAN=@p7,KET=@p8," &
                           "PPN=@p9,NILAI_PPN=@p10,LAIN2=@p11,NETTO=@p12,USER_EDIT=@p13 WHERE NO_FAKTUR=@p15", oNilai) = 0 Then
            ExecuteSQLParam("INSERT INTO TRETURJUAL2A(REF,CABANG,TGL,TGL2,TERM,JTGL,PELANGGAN,SALESMAN,KET,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,TGL_INPUT," &
                            "NO_FAKTUR,TOKO,ICETAK) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,0)", oNilai)
        End If
    End Sub

    ''' <summary>
    ''' Serial-tracked lines take as quantity the number of serials stored for them in TRETURJUAL2C.
    ''' </summary>
    Private Sub CekQtyT1()
        ' With no document number nothing is recounted. Otherwise quantities are updated first,
        ' then the grid is reloaded so the totals are computed from the new quantities.
        If txtFaktur.Text = "" Then Exit Sub
        QtyFromSerials("TRETURJUAL2B", "TRETURJUAL2C", txtFaktur.Text)
        RefreshGrid(txtFaktur.Text, "")
        HitungTotal()
    End Sub
End Class
