' Event handlers for a supplier payment voucher form: supplier and branch lookups, opening the
' payment detail dialog, printing the voucher slip, moving between vouchers, and numbering grid
' rows. The header lives in TPEMBAYARANA and its detail rows in TPEMBAYARANB, linked by VOUCHER.
' Printing copies the joined rows into FKEUANGAN under this session's RANDOM_ID, and the report
' reads them from there. Handlers that load a voucher or write grid cells set the form flags
' bDariNavigasi or bPromptGrid around that work.
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Repository
Partial Public Class frmPembayaran
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and then doubles single quotes, so text can sit inside a quoted SQL
    ''' literal; for example a'b becomes a''b. Nothing comes back as an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Opens the supplier picker over MSUPPLIER and writes the chosen supplier into the focused
    ''' detail row.
    ''' </summary>
    Private Sub PromptSupp()

        'SUPPLIER
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' bPromptGrid stays True while the cells are written and is cleared at the end, so
            ' code reading it can tell the values came from the prompt.
            bPromptGrid = True
            ' On the grid's new-item row, AddNewRow first turns it into a real row, and
            ' UpdateCurrentRow commits it after the cells are filled.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                GridView1.AddNewRow()

                ' sValues(1) goes to SUPP and sValues(0) to NAMA, following the order of the
                ' query's first two columns, KODE and NAMA.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                ' Each detail row takes the header's voucher, which is the key that links
                ' TPEMBAYARANB to TPEMBAYARANA.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                ' On an existing row, the cells are overwritten in place and no new row is added.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SUPP"), sValues(1))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("VOUCHER"), txtVoucher.Text)
            End If
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False
        End If
    End Sub

 
    Private Sub reLookFaktur_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookFaktur.ButtonClick
        frmPembayaranDetil.ShowDialog()
        grdGrid.Focus()
    End Sub

    ''' <summary>
    ''' F1 and Enter both open the detail dialog directly, without the header save step that
    ''' repLookSupp does.
    ''' </summary>
    Private Sub reLookFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookFaktur.KeyDown
        If e.KeyCode = Keys.F1 Then
            frmPembayaranDetil.ShowDialog()
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            frmPembayaranDetil.ShowDialog()
            grdGrid.Focus()
        End If
    End Sub

    Private Sub repLookSupp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repLookSupp.ButtonClick
        ' If no header row exists yet for this voucher, the header is validated and saved first;
        ' if it is invalid, the dialog does not open.
        If Not bValidFieldValue("TPEMBAYARANA", "VOUCHER='" & SqlText(txtVoucher.Text) & "'") Then
            If DataIsValid() = False Then
                Exit Sub

            Else
                SimpanData()
            End If
        End If
        'Mppn ke detil proses
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            sRecordNumber = ""
        Else
            sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End If

        frmPembayaranDetil.ShowDialog()
        grdGrid.Focus()
    End Sub

    Private Sub repLookSupp_KeyDown(sender As Object, e As KeyEventArgs) Handles repLookSupp.KeyDown
        '---------------------------------------------------------------------------------------------------------------------------------
        ' F1 does what the button does: a header not yet stored is validated and saved first.
        If e.KeyCode = Keys.F1 Then repLookSupp_ButtonClick(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Previews the slip with the total paid; SimpleButton2 is identical except that it prints it.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' The voucher is captured before any other work so that it can be put into the report
        ' filter.
        Dim sVoucher As String = txtVoucher.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        '---------------------------------------------------------------------------------------------------------------------------------
        '' Bersihkan terlebih dulu FKEUANGAN
        ExecuteSQL("DELETE FROM FKEUANGAN WHERE ID_COM='" & RANDOM_ID & "'")

        ' Only rows of the given voucher are copied, together with the header fields and the
        ' payment type name. The inner join to MTIPEBAYAR drops any detail row whose TIPE_BAYAR
        ' has no matching KODE.
        sSQL = "INSERT INTO FKEUANGAN(ID_COM,VOUCHER,REF,TGL,KET,TGL_INPUT,USER_NAME,ICETAK,RELASI,NRELASI,NO_FAKTUR,TGL_BAYAR,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET_BAYAR,NTIPE_BAYAR) " & vbCrLf
        sSQL = sSQL & "SELECT '" & RANDOM_ID & "' AS ID_COM,A.VOUCHER,A.REF,A.TGL,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK,B.SUPP AS RELASI,B.NAMA AS NRELASI," & vbCrLf
        sSQL = sSQL & "B.NO_FAKTUR,B.TGL AS TGL_BAYAR,B.TIPE_BAYAR,B.SALDO_HUTANG AS SALDO,B.DISC,B.BAYAR,B.BIAYA,B.KET AS KET_BAYAR,C.NAMA AS NTIPE_BAYAR" & vbCrLf
        sSQL = sSQL & "FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
        sSQL = sSQL & "WHERE A.VOUCHER='" & SqlText(txtVoucher.Text) & "'"
        ExecuteSQL(sSQL)

        Dim ds As DataSet = New DataSet
        Dim dTotalBayar As Double = 0
        '' S A L D O
        ds = GetDataSet("TPEMBAYARANB", "SELECT IFNULL(SUM(BAYAR),0) AS SALDO FROM TPEMBAYARANB WHERE VOUCHER='" & SqlText(txtVoucher.Text) & "'")
        dTotalBayar = CDbl(ds.Tables("TPEMBAYARANB").Rows(0)("SALDO"))
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim sNames() As String = {"NamaPerusahaan", "Terbilang"}
        ' This local array hides the form-level sValues that the prompts use. It carries the
        ' company name and the amount in words to the report parameters named in sNames.
        Dim sValues() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, TERBILANG(dTotalBayar)}
        ' The filter keeps only this session's rows for the voucher, because FKEUANGAN rows are
        ' keyed by ID_COM.
        ShowReportRibbon(Application.StartupPath & "\Report\FPembayaran.repx", "[ID_COM]='" & RANDOM_ID & "' AND [VOUCHER] = '" & sVoucher & "'", sNames, sValues, "Print Bukti Pengeluaran", False, True, "", "", Nothing, Nothing, eJTrans.Pembayaran, txtVoucher.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        '------------------------------------------------------------------------------------------------------------------------------------------------
        RefreshData(txtVoucher.Text)
    End Sub

    ''' <summary>
    ''' Same steps as SimpleButton1; the only difference is the True passed as the sixth argument to
    ''' ShowReportRibbon.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Dim sVoucher As String = txtVoucher.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        '---------------------------------------------------------------------------------------------------------------------------------
        '' Bersihkan terlebih dulu FKEUANGAN
        ExecuteSQL("DELETE FROM FKEUANGAN WHERE ID_COM='" & RANDOM_ID & "'")

        sSQL = "INSERT INTO FKEUANGAN(ID_COM,VOUCHER,REF,TGL,KET,TGL_INPUT,USER_NAME,ICETAK,RELASI,NRELASI,NO_FAKTUR,TGL_BAYAR,TIPE_BAYAR,SALDO,DISC,BAYAR,BIAYA,KET_BAYAR,NTIPE_BAYAR) " & vbCrLf
        sSQL = sSQL & "SELECT '" & RANDOM_ID & "' AS ID_COM,A.VOUCHER,A.REF,A.TGL,A.KET,A.TGL_INPUT,A.USER_NAME,A.ICETAK,B.SUPP AS RELASI,B.NAMA AS NRELASI," & vbCrLf
        sSQL = sSQL & "B.NO_FAKTUR,B.TGL AS TGL_BAYAR,B.TIPE_BAYAR,B.SALDO_HUTANG AS SALDO,B.DISC,B.BAYAR,B.BIAYA,B.KET AS KET_BAYAR,C.NAMA AS NTIPE_BAYAR" & vbCrLf
        sSQL = sSQL & "FROM TPEMBAYARANA A INNER JOIN TPEMBAYARANB B ON A.VOUCHER=B.VOUCHER INNER JOIN MTIPEBAYAR C ON B.TIPE_BAYAR=C.KODE " & vbCrLf
        sSQL = sSQL & "WHERE A.VOUCHER='" & SqlText(txtVoucher.Text) & "'"
        ExecuteSQL(sSQL)

        Dim ds As DataSet = New DataSet
        Dim dTotalBayar As Double = 0
        '' S A L D O
        ds = GetDataSet("TPEMBAYARANB", "SELECT IFNULL(SUM(BAYAR),0) AS SALDO FROM TPEMBAYARANB WHERE VOUCHER='" & SqlText(txtVoucher.Text) & "'")
        dTotalBayar = CDbl(ds.Tables("TPEMBAYARANB").Rows(0)("SALDO"))
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim sNames() As String = {"NamaPerusahaan", "Terbilang"}
        Dim sValues() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, TERBILANG(dTotalBayar)}
        ShowReportRibbon(Application.StartupPath & "\Report\FPembayaran.repx", "[ID_COM]='" & RANDOM_ID & "' AND [VOUCHER] = '" & sVoucher & "'", sNames, sValues, "Print Bukti Pengeluaran", True, True, "", "", Nothing, Nothing, eJTrans.Pembayaran, txtVoucher.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        '------------------------------------------------------------------------------------------------------------------------------------------------
        RefreshData(txtVoucher.Text)
    End Sub

   
    ''' <summary>
    ''' Opens the branch picker over MCABANG and puts the chosen code into the box; that change then
    ''' raises EditValueChanged, which fills in the branch name.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        'CABANG
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

   

    ''' <summary>
    ''' Runs on every edit, looking up NAMA in MCABANG for the KODE that is typed in.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub


    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' GetFakturFromNavigation gets True here and False in cmdPrev. An empty result leaves the
    ''' current voucher on screen.
    ''' </summary>
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TPEMBAYARANA, txtVoucher.Text, True)
        If Not sFaktur = "" Then
            ' bDariNavigasi is True only while RefreshData loads the voucher found by navigation.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As Object, e As EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TPEMBAYARANA, txtVoucher.Text, False)
        If Not sFaktur = "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

  

    ''' <summary>
    ''' Shows ROW_NO as a 1-based number with a dot, so data index 2 is shown as "3.". A negative
    ''' index, which has no data-source row, shows the current RowCount instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub


    Private Sub GridView1_GotFocus(sender As System.Object, e As System.EventArgs) Handles GridView1.GotFocus

    End Sub


End Class
