' Event handlers and helpers for a payment-receipt form, grouped around its detail grid GridView1
' and the voucher in txtVoucher. Lookup prompts run a query through ShowPrompt and copy the chosen
' sValues into the focused grid row, holding bPromptGrid True while they write. The detail dialog
' frmPenerimaanDetil opens only after the header has been validated and saved. Printing first
' clears and refills FKEUANGAN rows under RANDOM_ID, then opens the receipt report filtered to
' those rows, then reloads the voucher. Next/previous buttons reload another voucher through
' RefreshData while bDariNavigasi is True.
Imports BELREVEX.CELLULAR
Imports BELREVEX.Main
Imports QuaviFen.ModulGlobal
Imports QuaviFen.ModuleProject
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Control
Partial Public Class frmPenerimaan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Makes a value safe to place inside a single-quoted SQL literal by doubling backslashes and
    ''' single quotes, so O'Neil becomes O''Neil and a\b becomes a\\b; Nothing becomes an empty
    ''' string so the callers' string concatenation still works.
    ''' </summary>
    Private Shared Function EscapeSqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Lists the focused customer's sales invoices that still carry a balance and writes the picked
    ''' one into the focused grid row.
    ''' </summary>
    Private Sub PromptFaktur()
        ' The outer query computes SISA = (NETTO - DISC) - BAYAR + BIAYA. For example, NETTO
        ' 1,000,000 with DISC 50,000, BAYAR 900,000 and BIAYA 10,000 leaves 60,000, while BAYAR
        ' 960,000 leaves 0 and that invoice is filtered out.
        sSQL = "SELECT *,(TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA AS SISA FROM (" + vbCrLf
        sSQL = sSQL + "SELECT TBA.NO_FAKTUR,TBA.NETTO,SUM(TBA.DISC) AS DISC,SUM(BAYAR) AS BAYAR,SUM(BIAYA) AS BIAYA FROM (" + vbCrLf
        ' The LEFT JOIN keeps invoices that have no receipt lines yet, and IFNULL turns their
        ' missing DISC, BAYAR and BIAYA into 0 so the sums stay numeric. The store condition is
        ' added only when bAdaToko is True, and the customer comes from the PELANGGAN cell of the
        ' focused row.
        sSQL = sSQL + "SELECT A.NO_FAKTUR,A.NETTO,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BAYAR,0) AS BAYAR,IFNULL(B.BIAYA,0) AS BIAYA FROM TJUALA A LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bAdaToko = False, "", "A.TOKO='" + EscapeSqlText(sToko) + "' AND") & " A.PELANGGAN='" & EscapeSqlText(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("PELANGGAN")).ToString()) & "'" & vbCrLf
        ' Grouping by invoice collapses that invoice's receipt lines into one row. NETTO can sit
        ' in the GROUP BY because it is the same invoice-level value on each of those lines.
        sSQL = sSQL + ") TBA GROUP BY TBA.NO_FAKTUR,TBA.NETTO" + vbCrLf
        sSQL = sSQL + ") TB1 WHERE ((TB1.NETTO - TB1.DISC) - TB1.BAYAR + TB1.BIAYA) > 0" + vbCrLf

        If ShowPrompt("Prompt Faktur", sSQL, "TJUALA", _
                        New String() {"No. Faktur", "Saldo Hutang", "Potongan", "Pembayaran", "Biaya", "Sisa"}, False, _
                        New String() {"NO_FAKTUR"}, _
                        New Integer() {150, 100, 100, 100, 100, 100}, _
                        New Boolean() {True, True, True, True, True, True}, _
                        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then

            bPromptGrid = True

            ' On the new-item row, AddNewRow creates a real row first and UpdateCurrentRow commits
            ' it after the cells are filled. On an existing row, the same cells are simply
            ' overwritten.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                bPromptGrid = True
                GridView1.AddNewRow()
                ' sValues(0) is used as the invoice number and sValues(1) as its NETTO, matching
                ' the order of the first two prompt columns. Discount, payment and cost are reset
                ' to 0 so the new invoice starts clean.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SALDO"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BAYAR"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("BIAYA"), 0)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
            End If

            ' bPromptGrid stays True for every cell written above and is cleared only here, after
            ' focus has moved to the invoice column.
            GridView1.FocusedColumn = GridView1.Columns("NO_FAKTUR")
            bPromptGrid = False

        End If

    End Sub

    ''' <summary>
    ''' Same fill pattern as PromptFaktur, but for a supplier. The code goes to SUPP from sValues(1)
    ''' and the name goes to NAMA from sValues(0), following the NAMA, KODE column order of the
    ''' query.
    ''' </summary>
    Private Sub PromptSupp()
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, _
                      New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, _
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then

            bPromptGrid = True

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
            End If

            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False

        End If

    End Sub

    ''' <summary>
    ''' Opens the detail dialog modally and gives focus back to the grid once it closes.
    ''' </summary>
    Private Sub reLookFaktur_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookFaktur.ButtonClick
        frmPenerimaanDetil.ShowDialog()
        grdGrid.Focus()
    End Sub

    Private Sub reLookFaktur_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookFaktur.KeyDown
        ' F1 and Enter both open the dialog. Focus returns to the grid after it closes.
        If e.KeyCode = Keys.F1 Then
            frmPenerimaanDetil.ShowDialog()
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            frmPenerimaanDetil.ShowDialog()
            grdGrid.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The detail dialog needs a stored header. When no TPENERIMAANA row exists for the voucher,
    ''' the header must pass DataIsValid and is saved by SimpanData; if validation fails, nothing
    ''' opens.
    ''' </summary>
    Private Sub repLookSupp_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repLookSupp.ButtonClick
        Dim bAda As Boolean

        bAda = bValidFieldValue("TPENERIMAANA", "VOUCHER='" & EscapeSqlText(txtVoucher.Text) & "'")

        If bAda = False Then
            If DataIsValid() = False Then
                Exit Sub
            End If
            SimpanData()
        End If

        ' sRecordNumber is set before the dialog opens. It is empty for the new-item row and holds
        ' the focused row's RECNUM otherwise.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
            sRecordNumber = ""
        Else
            sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If

        frmPenerimaanDetil.ShowDialog()
        grdGrid.Focus()
    End Sub

    ''' <summary>
    ''' e is passed as Nothing, which works because the button handler never reads its e.
    ''' </summary>
    Private Sub repLookSupp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repLookSupp.KeyDown
        ' F1 does what the button does: a header not yet stored is validated and saved first.
        If e.KeyCode = Keys.F1 Then repLookSupp_ButtonClick(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Prints the receipt for the current voucher. SimpleButton2_Click repeats these steps and
    ''' differs only in the sixth argument passed to ShowReportRibbon.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The voucher is captured at the start and used in the report filter further down.
        Dim sTempNoTrans As String = txtVoucher.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ' Rows staged earlier under this RANDOM_ID are removed first, so the report sees only this
        ' voucher's lines.
        ExecuteSQL("DELETE FROM FKEUANGAN WHERE ID_COM='" & RANDOM_ID & "'")

        sSQL = "INSERT INTO FKEUANGAN(ID_COM,VOUCHER,REF,TGL,KET,TGL_INPUT,USER_NAME,ICETAK,RELASI,NRELASI,NO_FAKTUR,TGL_BAYAR,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET_BAYAR,NTIPE_BAYAR) " & vbCrLf
        sSQL = sSQL & "SELECT '" & RANDOM_ID & "' AS ID_COM,A.VOUCHER,A.REF,A.TGL,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK,B.PELANGGAN AS RELASI,B.NAMA AS NRELASI," & vbCrLf
        sSQL = sSQL & "B.NO_FAKTUR,B.TGL AS TGL_BAYAR,B.TIPE_BAYAR,B.SALDO_PIUTANG AS SALDO,B.DISC,B.BAYAR,B.BIAYA,B.KET AS KET_BAYAR,C.NAMA AS NTIPE_BAYAR" & vbCrLf
        ' The INNER JOIN to MTIPEBAYAR leaves out any receipt line whose TIPE_BAYAR has no
        ' matching KODE, so such a line never reaches the report.
        sSQL = sSQL & "FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
        sSQL = sSQL & "WHERE A.VOUCHER='" & EscapeSqlText(txtVoucher.Text) & "'"
        ExecuteSQL(sSQL)

        'LEBIH DARI SATU KWITANSI

        Dim nTotal As Double = 0.0
        Dim dSet As New DataSet
        ' Only BAYAR is summed, and DISC and BIAYA are ignored. IFNULL makes a voucher with no
        ' lines give 0 rather than NULL, so reading Rows(0) always finds a value.
        dSet = GetDataSet("TPENERIMAANB", "SELECT IFNULL(SUM(BAYAR),0) AS SALDO FROM TPENERIMAANB WHERE VOUCHER='" & EscapeSqlText(txtVoucher.Text) & "'")
        nTotal = dSet.Tables("TPENERIMAANB").Rows(0).Item("SALDO")

        ' The two arrays are paired by index, so sNameField(i) names the report parameter that
        ' receives sValue(i).
        Dim sNameField(1) As String
        Dim sValue(1) As String

        sNameField(0) = "NamaPerusahaan"
        sNameField(1) = "Terbilang"

        sValue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        sValue(1) = TERBILANG(nTotal)

        ' The filter matches the staging rows by both RANDOM_ID and voucher.
        ShowReportRibbon(Application.StartupPath & "\Report\FPenerimaan.repx", "[ID_COM]='" & RANDOM_ID & "' AND [VOUCHER] = '" & sTempNoTrans & "'", _
               sNameField, sValue, "Print Bukti Penerimaan", False, True, "", _
               "", Nothing, Nothing, eJTrans.Penerimaan, txtVoucher.Text, _
               False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        ' Once the report call returns, bPrint is cleared and the voucher is reloaded from the
        ' database.
        bPrint = False
        RefreshData(txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Same staging and report steps as SimpleButton1_Click; only the sixth argument to
    ''' ShowReportRibbon is True here.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim sTempNoTrans As String = txtVoucher.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ExecuteSQL("DELETE FROM FKEUANGAN WHERE ID_COM='" & RANDOM_ID & "'")

        sSQL = "INSERT INTO FKEUANGAN(ID_COM,VOUCHER,REF,TGL,KET,TGL_INPUT,USER_NAME,ICETAK,RELASI,NRELASI,NO_FAKTUR,TGL_BAYAR,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET_BAYAR,NTIPE_BAYAR) " & vbCrLf
        sSQL = sSQL & "SELECT '" & RANDOM_ID & "' AS ID_COM,A.VOUCHER,A.REF,A.TGL,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK,B.PELANGGAN AS RELASI,B.NAMA AS NRELASI," & vbCrLf
        sSQL = sSQL & "B.NO_FAKTUR,B.TGL AS TGL_BAYAR,B.TIPE_BAYAR,B.SALDO_PIUTANG AS SALDO,B.DISC,B.BAYAR,B.BIAYA,B.KET AS KET_BAYAR,C.NAMA AS NTIPE_BAYAR" & vbCrLf
        sSQL = sSQL & "FROM TPENERIMAANA A INNER JOIN TPENERIMAANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
        sSQL = sSQL & "WHERE A.VOUCHER='" & EscapeSqlText(txtVoucher.Text) & "'"
        ExecuteSQL(sSQL)

        'LEBIH DARI SATU KWITANSI

        Dim nTotal As Double = 0.0
        Dim dSet As New DataSet
        dSet = GetDataSet("TPENERIMAANB", "SELECT IFNULL(SUM(BAYAR),0) AS SALDO FROM TPENERIMAANB WHERE VOUCHER='" & EscapeSqlText(txtVoucher.Text) & "'")
        nTotal = dSet.Tables("TPENERIMAANB").Rows(0).Item("SALDO")

        Dim sNameField(1) As String
        Dim sValue(1) As String

        sNameField(0) = "NamaPerusahaan"
        sNameField(1) = "Terbilang"

        sValue(0) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        sValue(1) = TERBILANG(nTotal)

        ShowReportRibbon(Application.StartupPath & "\Report\FPenerimaan.repx", "[ID_COM]='" & RANDOM_ID & "' AND [VOUCHER] = '" & sTempNoTrans & "'", _
               sNameField, sValue, "Print Bukti Penerimaan", True, True, "", _
               "", Nothing, Nothing, eJTrans.Penerimaan, txtVoucher.Text, _
               False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        RefreshData(txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Only the branch code from sValues(1) is written. Setting txtToko.Text raises
    ''' EditValueChanged, which then fills in the name.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                            New String() {"Nama", "Kode", "Alamat"}, False,
                            New String() {"NAMA"},
                            New Integer() {200, 100, 200},
                            New Boolean() {True, True, True},
                            enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Runs both for typed codes and for codes picked in the prompt, so txtNamaToko always follows
    ''' txtToko.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeSqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ' The True argument asks for the next voucher after the current one. An empty result means
        ' there is nothing to move to, and the form is left unchanged.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TPENERIMAANA, txtVoucher.Text, True)
        If sFaktur <> "" Then
            ' bDariNavigasi is True only for the duration of this RefreshData call.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        ' The False argument asks for the previous voucher; otherwise this works like
        ' cmdNext_Click.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TPENERIMAANA, txtVoucher.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    ''' <summary>
    ''' Numbers the ROW_NO column from 1, so ListSourceRowIndex 0 is shown as "1.". A row with a
    ''' negative ListSourceRowIndex shows the row count instead, so with three rows it reads "3.".
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString() & "."
            Else
                e.DisplayText = Me.GridView1.RowCount.ToString() & "."
            End If
        End If
    End Sub

    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus

    End Sub

    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged

    End Sub
End Class
