' Fills the LSERVICESELESAI table with service-return header, item and detail rows that match the
' form's date, customer, invoice-number and item filters, then opens the LServiceSelesai.repx
' report. The lookup handlers fill the filter fields from ShowPrompt, reading the chosen row from
' the shared sValues array, and the EditValueChanged handlers show the matching names. The print
' button must call createTempTable before ShowReportRibbon, because the report reads whatever rows
' that table holds at that moment. The shared sSQL variable is reused both for the insert
' statement and for the invoice prompt queries, so each use overwrites the one before.
Imports System.Data.Odbc
Imports DevExpress.XtraReports.UI
Imports BELREVEX

Public Class frmLapServiceSelesai
    '--------------------------------------------------------------------------------------------------
    ' RUMUS MEMBUAT FUNGSI LAPORAN
    '1. BUAT TEMP, sbb createtemptable()
    '2. TAMPILKAN REPORT, sbb ShowReportRibbon()
    '--------------------------------------------------------------------------------------------------

    Private Function SqlText(ByVal Nilai As String) As String
        ' Nothing becomes an empty string, so callers can pass a control's Text without checking
        ' it first.
        If Nilai Is Nothing Then Return ""
        ' Doubles backslashes and single quotes so the value stays inside a quoted SQL literal,
        ' e.g. O'Neil becomes O''Neil and A\B becomes A\\B on servers that treat backslash as an
        ' escape.
        Return Nilai.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds the report's source table in one INSERT ... SELECT, with one row per item (B) per
    ''' detail line (C) of each matching return.
    ''' </summary>
    Private Sub createTempTable()
        ' Clears rows left from the previous print, so each report shows only the current filters.
        ExecuteSQL("DELETE FROM LSERVICESELESAI")
        sSQL = "INSERT INTO LSERVICESELESAI " & vbCrLf
        ' B columns keep their own names, and C columns get a _C suffix where they would clash
        ' with B (KLP, KODE, NAMA, GD, HARGA).
        sSQL += "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.PELANGGAN,D.NAMA AS NPELANGGAN,A.USER_SERAH,E.NAMA AS NUSER_SERAH,A.KET,B.KLP,B.KODE,B.GD,B.SN,B.NAMA,B.GRS,B.HARGA," & vbCrLf
        ' The IFNULL defaults give items with no C row blanks and zeros instead of NULLs.
        sSQL += "IFNULL(C.KLP,'') AS KLP_C,IFNULL(C.KODE,'') AS KODE_C,IFNULL(C.TRACKING,'') AS TRACKING_C,IFNULL(C.NAMA,'') AS NAMA_C,IFNULL(C.TEKS,'') AS TEKS,IFNULL(C.GD,'') AS GD_C," & vbCrLf
        sSQL += "IFNULL(C.QTY,0) AS QTY_C,IFNULL(C.SATUAN,'') AS SATUAN_C,IFNULL(C.HARGA,0) AS HARGA_C,IFNULL(C.TOTAL,0) AS TOTAL_C" & vbCrLf
        sSQL += "FROM TPENGEMBALIANSERVICEA A" & vbCrLf
        ' Inner joins drop any return whose customer or handover employee code has no master row.
        sSQL += "INNER JOIN MPELANGGAN D ON A.PELANGGAN=D.KODE" & vbCrLf
        sSQL += "INNER JOIN MKARYAWAN E ON A.USER_SERAH=E.KODE" & vbCrLf
        sSQL += "INNER JOIN TPENGEMBALIANSERVICEB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        ' A left join keeps items that have no detail lines, so they still appear once.
        sSQL += "LEFT JOIN TPENGEMBALIANSERVICEC C ON B.RECNUM=C.RECNUM_SN" & vbCrLf
        ' DATE() drops the time part, so the end date includes that whole day, and an end date
        ' earlier than the start date yields no rows.
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
        ' Only a start customer gives an exact match, no customer gives no filter, and any other
        ' mix uses BETWEEN, so an empty start with end C002 means '' up to 'C002'.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL += "AND A.PELANGGAN = '" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            sSQL += "AND A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "' " & vbCrLf
        End If
        ' Unlike the customer filter, a start invoice alone means that invoice and every later
        ' one, not an exact match.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL += " AND A.NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL += " AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
        End If
        ' An item code takes priority and needs both group and code to match.
        If txtKodeBarang.Text <> "" Then
            sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "' AND B.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        ElseIf txtKlpBarang.Text <> "" Then
            ' With only a group, its INISIAL is looked up, and an empty default is returned when
            ' the group is unknown.
            Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
            If Inisial <> "" Then
                ' A prefix match takes in every group whose initial starts with this one, e.g.
                ' initial AB also covers groups with AB1 or ABX.
                sSQL += "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(Inisial) & "%')" & vbCrLf
            Else
                ' A group with an empty or unknown initial falls back to an exact group match.
                sSQL += "AND B.KLP='" & SqlText(txtKlpBarang.Text) & "'" & vbCrLf
            End If
        End If
        ExecuteSQL(sSQL)
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Left empty here, so the report applies no filter beyond the rows already in the table.
        Dim sFilterTambahan As String = "" 'kondisi tambahan, contoh: "KD_BRG IN ('XXX','YYY')"
        Dim NamaControl(), NilaiControl() As String
        ' Shown before the rebuild, which may take a while on a wide date range.
        frmProgress2.Show()
        createTempTable()
        ' ReDim(1) gives two slots (0 and 1), and each name pairs with the value at the same
        ' index.
        ReDim NamaControl(1)
        ReDim NilaiControl(1)
        NamaControl(0) = "RangeTgl"
        NamaControl(1) = "NamaPerusahaan"

        ' The printed range uses day/month/year order, unlike the year-first form used in the SQL
        ' filter.
        NilaiControl(0) = dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy")
        ' The company name comes from MSYSTEM with no condition, and an empty default is used if
        ' nothing is found.
        NilaiControl(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        'tampilkan laporan dengan DevExpress Report
        Call ShowReportRibbon(Application.StartupPath + "\Report\LServiceSelesai.repx", sFilterTambahan, _
            NamaControl, NilaiControl, "Print Laporan Service Selesai", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapServiceSelesai_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter AndAlso Not txtKlpBarang.ContainsFocus Then
            ' KeyPreview is set on the form, so Enter moves to the next field from any control.
            ' This also fires alongside the per-field Enter handlers, except the group field,
            ' which moves focus itself.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapServiceSelesai_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Button icons come from the main form's image list, so that form must exist before this
        ' one loads.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7
        ' The range defaults to the first day of the current month through today, e.g. on the 15th
        ' it covers the 1st to the 15th.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The customer query lists NAMA, KODE, AL1, so sValues(1) is the code.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
           {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, _
           enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Setting Text raises EditValueChanged, which fills the name beside it.
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same customer prompt as the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
           {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, _
           enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' An unknown or empty code clears the name, because the lookup defaults to an empty
        ' string.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Same prompt as the start customer field, writing into the end field.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
           {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, _
           enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same prompt as the end customer button.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
           {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, _
           enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Same lookup as the start customer name, for the end field.
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Overwrites the shared sSQL, which createTempTable rebuilds from scratch on each print.
        sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_PR FROM TPOTONGNOTASERVICE A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE"
        ' The IIf passes the same Boolean as bAdaToko, and results are sorted by invoice number,
        ' newest first.
        If ShowPrompt("Prompt Potong Nota Service", sSQL, "TPOTONGNOTASERVICE", _
                   {"No. Faktur", "IMEI", "Gudang", "Tanggal", "Supplier", "Nilai PR"}, _
                   IIf(bAdaToko = False, False, True), {"NO_FAKTUR DESC"}, {150, 100, 80, 100, 200, 120}, _
                   {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' NO_FAKTUR is the first column of the prompt query, so it is read from sValues(0).
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the start invoice prompt, writing into the end field.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR,A.SN,A.GD,A.TGL,IFNULL(B.NAMA,'') AS NAMA,A.NILAI_PR FROM TPOTONGNOTASERVICE A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE"
        If ShowPrompt("Prompt Potong Nota Service", sSQL, "TPOTONGNOTASERVICE", _
                   {"No. Faktur", "IMEI", "Gudang", "Tanggal", "Supplier", "Nilai PR"}, _
                   IIf(bAdaToko = False, False, True), {"NO_FAKTUR DESC"}, {150, 100, 80, 100, 200, 120}, _
                   {True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 0 is again the NO_FAKTUR column of the prompt query.
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' Item names are keyed by group and code together, so changing either field must trigger a
        ' new lookup.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' The group name is blank when the code is empty or unknown.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The group query lists KODE first, so sValues(0) is the group code.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
           {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, _
           enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty or unknown group opens the prompt instead of moving on, so the
            ' user cannot leave the field with a bad code.
            If txtKlpBarang.Text = "" Or bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'") = False Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                    {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, _
                    enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                ' With a valid group, focus goes to the item code directly, because the form-level
                ' Enter handler skips this field.
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, even for a valid group.
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                    {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, _
                    enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The list is narrowed to the current group when one is entered, otherwise every item is
        ' listed.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & _
                      IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", _
                      {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, _
                      enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Indexes follow the query columns NAMA, PN, KLP, KODE, so the group, code and name
            ' are set together and the group and code always agree.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            ' Set after the code so the picked name stands even if the code's lookup ran first.
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The check uses both group and code, so a code from another group counts as invalid
            ' and opens the prompt.
            If txtKodeBarang.Text = "" Or bValidFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'") = False Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & _
                     IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", _
                     {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, _
                     enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    ' Same column mapping as the button prompt.
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the prompt whatever the current value.
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & _
                    IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", _
                    {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, _
                    enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                ' Same column mapping as the button prompt.
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
End Class
