' Produces the incoming-service report. The form gathers a date range, an optional customer code,
' an optional receiving-user code and an optional order-number range. createTempTable copies
' matching rows from qry_lservmasuk into the LSERVICEMASUK staging table, and the print handler
' then opens the LServiceMasuk.repx report. Lookup prompts fill the filter boxes with codes, and
' the edit-change handlers show the matching name beside each code. The shared sSQL and sValues
' variables carry query text and the chosen prompt row between calls.
Imports BELREVEX.CELLULAR

Public Class frmLapServiceMasuk
    ''' <summary>
    ''' Doubles backslashes and single quotes so user text can sit inside a single-quoted SQL
    ''' literal. Nothing becomes an empty string. For example, O'Neil\A becomes O''Neil\\A.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub createTempTable()
        Try
            ' Empties the staging table on every run so rows from an earlier report never mix with
            ' the new filter.
            ExecuteSQL("DELETE FROM LSERVICEMASUK")

            ' Picks the expression stored in SORT1. Index 0, or any index outside 0–6 such as -1
            ' when nothing is selected, falls back to NAMA_PELANGGAN. Index 4 stores the date as
            ' dd/mm/yyyy text, not as a date.
            Dim sSorting As String = "NAMA_PELANGGAN"
            If cboRekap.SelectedIndex = 0 Then
                sSorting = "NAMA_PELANGGAN"
            ElseIf cboRekap.SelectedIndex = 1 Then
                sSorting = "NAMA_TERIMA"
            ElseIf cboRekap.SelectedIndex = 2 Then
                sSorting = "NO_ORDER"
            ElseIf cboRekap.SelectedIndex = 3 Then
                sSorting = "NO_DPP"
            ElseIf cboRekap.SelectedIndex = 4 Then
                sSorting = "DATE_FORMAT(TGL,'%d/%m/%Y')"
            ElseIf cboRekap.SelectedIndex = 5 Then
                sSorting = "NAMA"
            ElseIf cboRekap.SelectedIndex = 6 Then
                sSorting = "KERUSAKAN1"
            End If

            ' The insert is positional, so the SELECT list must keep the same order. For example,
            ' sSorting lands in SORT1 and NAMA_SUPPLIER lands in NAMA_SUPP.
            sSQL = "INSERT INTO LSERVICEMASUK(SORT1,CABANG,NO_ORDER,NO_DPP,TGL,USER_TERIMA,SN,NAMA,SUPP,FAKTUR_BELI,TGL_BELI,THN_BELI,BLN_BELI,HARI_BELI,PELANGGAN,FAKTUR_JUAL,TELP,TGL_JUAL,THN_JUAL,BLN_JUAL,HARI_JUAL,KERUSAKAN1,KERUSAKAN2,KERUSAKAN3,SEBAB1,SEBAB2,SEBAB3,SEBAB_KET,GARANSI,GARANSI_KET,KELENGKAPAN1,KELENGKAPAN2,KELENGKAPAN3,KELENGKAPAN4,KELENGKAPAN5,KELENGKAPAN6,KELENGKAPAN7,KELENGKAPAN8,KELENGKAPAN9,KELENGKAPAN_KET,NO_KG,TERM,TGL_FINISH,BIAYA,KONDISI,KONDISI_KET,NAMA_SUPP,NAMA_PELANGGAN) " & vbCrLf
            sSQL = sSQL & "SELECT " & sSorting & ",CABANG,NO_ORDER,NO_DPP,TGL,USER_TERIMA,SN,NAMA,SUPP,FAKTUR_BELI,TGL_BELI,THN_BELI,BLN_BELI,HARI_BELI,PELANGGAN,FAKTUR_JUAL,TELP,TGL_JUAL,THN_JUAL,BLN_JUAL,HARI_JUAL,KERUSAKAN1,KERUSAKAN2,KERUSAKAN3,SEBAB1,SEBAB2,SEBAB3,SEBAB_KET,GARANSI,GARANSI_KET,KELENGKAPAN1,KELENGKAPAN2,KELENGKAPAN3,KELENGKAPAN4,KELENGKAPAN5,KELENGKAPAN6,KELENGKAPAN7,KELENGKAPAN8,KELENGKAPAN9,KELENGKAPAN_KET,NO_KG,TERM,TGL_FINISH,BIAYA,KONDISI,KONDISI_KET,NAMA_SUPPLIER,NAMA_PELANGGAN FROM qry_lservmasuk " & vbCrLf
            ' DATE(TGL) drops the time part, so records from any hour of the end date are still
            ' included.
            sSQL = sSQL & "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' An empty box adds no condition. PELANGGAN is compared with the customer code,
            ' because the prompt puts KODE into this box.
            If txtPelanggan.Text <> "" Then sSQL = sSQL & "AND PELANGGAN='" & SqlText(txtPelanggan.Text) & "' " & vbCrLf
            If txtDivisi.Text <> "" Then sSQL = sSQL & "AND USER_TERIMA='" & SqlText(txtDivisi.Text) & "' " & vbCrLf

            ' With only the "from" number filled, the match is exact. With both filled, BETWEEN
            ' compares the order numbers as strings. A "to" number without a "from" number is
            ' ignored.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND NO_ORDER='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND NO_ORDER BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' Errors only show a message. The print handler still goes on to open the report,
            ' either on an empty table or on whatever rows were inserted.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sRptFile As String = ""

        ' The staging table is refilled with the current filters before the report is opened.
        frmProgress2.Show()
        createTempTable()

        ' Formula names pair with sFieldValue by index. RangeTgl receives "dd/MM/yyyy s.d
        ' dd/MM/yyyy" built from the two date pickers, and NamaPerusahaan receives the company
        ' name from MSYSTEM.
        Dim sFormulatName As String() = New String() {"RangeTgl", "NamaPerusahaan"}
        Dim sFieldValue As String() = New String() {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' The report layout is loaded from the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LServiceMasuk.repx", sRptFile, sFormulatName, sFieldValue, "Print Laporan Service Masuk", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapServiceMasuk_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and Enter is turned into Tab so the user can move to the next
        ' field with Enter.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapServiceMasuk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

        txtPelanggan.Focus()
        ' Defaults the range to the first day of the current month through the current date and
        ' time.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' The prompt lists NAMA, KODE and AL1, so sValues(1) is the KODE of the chosen row. The
        ' edit-change handler then resolves that code to a name.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        ' F1 opens the same customer prompt as the edit button.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        ' Runs on every change, including each keystroke, and looks up the customer name for the
        ' typed code. An empty or unknown code yields the "" default passed as the last argument.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTeknisi_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtDivisi.ButtonClick
        ' Fills txtDivisi with an employee KODE from MKARYAWAN. createTempTable matches this code
        ' against USER_TERIMA.
        If ShowPrompt("Prompt Divisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtDivisi.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTeknisi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDivisi.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the same employee prompt as the edit button.
            If ShowPrompt("Prompt Divisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtDivisi.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtTeknisi_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDivisi.EditValueChanged
        ' Shows the employee name for the current code, with "" as the default for no match.
        txtNamaDivisi.Text = GetFieldValue("MKARYAWAN", "KODE='" & SqlText(txtDivisi.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Lists one row per service order with the sum of its BIAYA details. The LEFT JOIN keeps
        ' orders that have no detail rows, and IFNULL shows their total as 0 instead of NULL.
        sSQL = "SELECT A.NO_ORDER AS BUKTI,A.NO_DPP,A.TGL,IFNULL(SUM(B.BIAYA),0) AS TOTAL,A.KET,A.ICETAK "
        sSQL = sSQL & "FROM TSERVICEA A LEFT JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER "
        sSQL = sSQL & "GROUP BY A.NO_ORDER,A.NO_DPP,A.TGL,A.KET,A.ICETAK "

        ' The prompt is sorted by BUKTI DESC, so the highest order numbers appear first.
        ' sValues(0) is BUKTI, which is the NO_ORDER used by the range filter.
        If ShowPrompt("Prompt Service", sSQL, "TSERVICEA", New String() {"No Order", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 rebuilds the same order query into the shared sSQL before prompting.
            sSQL = "SELECT A.NO_ORDER AS BUKTI,A.NO_DPP,A.TGL,IFNULL(SUM(B.BIAYA),0) AS TOTAL,A.KET,A.ICETAK "
            sSQL = sSQL & "FROM TSERVICEA A LEFT JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER "
            sSQL = sSQL & "GROUP BY A.NO_ORDER,A.NO_DPP,A.TGL,A.KET,A.ICETAK "

            If ShowPrompt("Prompt Service", sSQL, "TSERVICEA", New String() {"No Order", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_ORDER AS BUKTI,A.NO_DPP,A.TGL,IFNULL(SUM(B.BIAYA),0) AS TOTAL,A.KET,A.ICETAK "
        sSQL = sSQL & "FROM TSERVICEA A LEFT JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER "
        sSQL = sSQL & "GROUP BY A.NO_ORDER,A.NO_DPP,A.TGL,A.KET,A.ICETAK "

        If ShowPrompt("Prompt Service", sSQL, "TSERVICEA", New String() {"No Order", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Fills the upper bound of the order range. It only takes effect when the "from" box
            ' is also filled.
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_ORDER AS BUKTI,A.NO_DPP,A.TGL,IFNULL(SUM(B.BIAYA),0) AS TOTAL,A.KET,A.ICETAK "
            sSQL = sSQL & "FROM TSERVICEA A LEFT JOIN TSERVICEB B ON A.NO_ORDER=B.NO_ORDER "
            sSQL = sSQL & "GROUP BY A.NO_ORDER,A.NO_DPP,A.TGL,A.KET,A.ICETAK "

            If ShowPrompt("Prompt Service", sSQL, "TSERVICEA", New String() {"No Order", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                ' F1 gives the same selection as the button for the upper bound.
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFaktur_d.EditValueChanged

    End Sub
End Class
