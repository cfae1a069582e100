' Builds and prints a trade-in transaction report from the filter fields on this form. The run
' button turns the filled-in fields into one shared WHERE clause and optionally calls
' serial-number procedures for each matching invoice. It then empties the scratch table
' LTUKARTAMBAH, refills it with header and detail rows joined to the customer, salesman, supplier
' and item masters, and opens the report layout. The other handlers support data entry: the button
' or F1 opens a lookup prompt that fills a code field, Enter moves focus in a fixed order that
' ends by running the report, and editing a code field looks up its display name. User text is
' placed in SQL through SqlStr.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR

Public Class frmLapTukarTambah
    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each backslash and then each
    ''' single quote, so O'Neil becomes O''Neil. Nothing becomes an empty string, which the callers
    ''' treat like an empty text box.
    ''' </summary>
    Private Shared Function SqlStr(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs in a fixed order: build the filter s, pick the grouping expression, optionally run the
    ''' serial-number procedures, clear and refill LTUKARTAMBAH, then show the report. The same s
    ''' goes into both the serial query and the INSERT, so both see the same set of rows.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim s As String

        s = ""
        ' Starting with 1=1 lets every later condition begin with AND, whichever filters are set,
        ' and keeps the query valid when none are.
        s = s & "WHERE 1=1 " & vbCrLf

        ' Both criteria choices add the same DATE(A.TGL) range, and only the caption set in
        ' cboKriteria_SelectedIndexChanged differs; any other index adds no date filter. DATE()
        ' drops the time part, so a range ending today takes in all of today's rows.
        If cboKriteria.SelectedIndex = 0 Then s = s & "AND DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        If cboKriteria.SelectedIndex = 1 Then s = s & "AND DATE(A.TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf

        ' There are three cases: a start value alone gives an open-ended >=, two empty fields give
        ' no filter, and anything else gives Between. Example: with the start empty and the end
        ' set to 'C050', the clause is Between '' AND 'C050', which matches every code that sorts
        ' up to C050 as text.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            s = s & "And A.PELANGGAN >= '" & SqlStr(txtPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            s = s & "And A.PELANGGAN Between '" & SqlStr(txtPelanggan_d.Text) & "' AND '" & SqlStr(txtPelanggan_s.Text) & "' " & vbCrLf
        End If

        ' Matches one salesman code exactly.
        If txtSalesman.Text <> "" Then
            s = s & " And A.SALESMAN = '" & SqlStr(txtSalesman.Text) & "' " & vbCrLf
        End If

        ' The invoice range follows the same three cases as the customer range, with the Between
        ' wrapped in parentheses.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            s = s & " And A.NO_FAKTUR>='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            s = s & " And (A.NO_FAKTUR Between '" & SqlStr(txtFaktur_d.Text) & "' AND '" & SqlStr(txtFaktur_s.Text) & "') " & vbCrLf
        End If

        ' A specific item also needs its group, because items are keyed by KLP and KODE together,
        ' the same pair the MBARANG join uses.
        If txtKodeBarang.Text <> "" Then
            s = s & " AND B.KLP = '" & SqlStr(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                ' With no item code, a group code widens to every group whose INISIAL starts with
                ' the chosen group's INISIAL. Example: if the chosen group has INISIAL 'AB',
                ' groups with 'AB' and 'ABC' both go into the IN list. An unknown group code gives
                ' the "" default, so the pattern becomes '%'.
                Dim sIn As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dN As DataSet = New DataSet
                dN = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sIn) & "%'")
                ' When no group matches, no group condition is added and all groups are reported.
                If dN.Tables("MKLPBARANG").Rows.Count > 0 Then
                    s = s & " AND B.KLP IN ( "
                    ' Builds a quoted, comma-separated list with no comma after the last entry,
                    ' for example 'K1','K2','K3'.
                    For n As Integer = 0 To dN.Tables("MKLPBARANG").Rows.Count - 1
                        s = s & "'" & dN.Tables("MKLPBARANG").Rows(n).Item("KODE") & "'"
                        If n <> dN.Tables("MKLPBARANG").Rows.Count - 1 Then
                            s = s & ","
                        End If
                    Next
                    s = s & ")" & vbCrLf
                End If
            End If
        End If

        ' An empty txtPN_s ends the range at txtPN_d, so a lone start keeps that part number.
        If txtPN_d.Text <> "" Then
            s = s & " And MBARANG.PN Between '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
        End If

        ' Filters detail lines by exact warehouse code.
        If txtGD.Text <> "" Then
            s = s & " And B.GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
        End If

        ' The branch filter applies only when the branch feature is on. When it is off, Load hides
        ' the field and any text left in it is ignored.
        If bAdaToko = True And txtToko.Text <> "" Then
            s = s & " And A.CABANG='" & SqlStr(txtToko.Text) & "' " & vbCrLf
        End If

        ' Index 1 keeps only detail lines priced at zero; every other index adds no price filter.
        If cboHargaNol.SelectedIndex = 1 Then
            s = s & " And B.HARGA = 0 " & vbCrLf
        End If

        ' Matches the text anywhere in the reference, and chkKecuali turns the match into an
        ' exclusion. Rows whose REF is NULL fail both LIKE and NOT LIKE, so they drop out either
        ' way.
        If txtRef.Text <> "" Then
            If chkKecuali.Checked = True Then
                s = s & " AND A.REF NOT LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
            Else
                s = s & " AND A.REF LIKE '%" & SqlStr(txtRef.Text) & "%' " & vbCrLf
            End If
        End If

        ' FLDKel is SQL text placed in the SELECT as SORT1, the value rows are grouped by, chosen
        ' through rgTotal. Any other index, including no selection, keeps the constant '' so every
        ' row gets the same SORT1.
        Dim FLDKel As String
        FLDKel = "''"
        Select Case rgTotal.SelectedIndex
            Case 0 : FLDKel = "MPELANGGAN.NAMA"
            ' A correlated subquery reaches the customer-group name through the customer master,
            ' because the main joins do not include MKLPPELANGGAN.
            Case 1 : FLDKel = "(SELECT TA.NAMA FROM MKLPPELANGGAN TA INNER JOIN MPELANGGAN TB ON TA.KODE=TB.KLP WHERE TB.KODE=A.PELANGGAN)"
            Case 2 : FLDKel = "MSALESMAN.NAMA"
            Case 3 : FLDKel = "A.NO_FAKTUR"
            Case 4 : FLDKel = "A.REF"
            ' Cases 5 and 6 both group by the calendar date without the time.
            Case 5 : FLDKel = "DATE(A.TGL)"
            Case 6 : FLDKel = "DATE(A.TGL)"
        End Select

        ' The progress form is shown before the long database work starts.
        My.Forms.frmProgress2.Show()

        ' In serial mode (index 1), GROUP BY lists each distinct invoice and item-type pair once,
        ' even when an invoice has many lines. The joins match the INSERT below because s can
        ' refer to MBARANG.PN, which needs the MBARANG join.
        If cboSN.SelectedIndex = 1 Then
            sSQL = "SELECT A.NO_FAKTUR,B.TIPE_BARANG" & vbCrLf
            sSQL = sSQL & "FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
            sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
            sSQL = sSQL & s & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,B.TIPE_BARANG" & vbCrLf

            Dim dsC As New DataSet
            dsC = GetDataSet("TUKARTAMBAH", sSQL)
            If dsC.Tables("TUKARTAMBAH").Rows.Count > 0 Then
                For nC As Integer = 0 To dsC.Tables("TUKARTAMBAH").Rows.Count - 1
                    ' Type "M" goes to the first procedure, and any other value, including empty,
                    ' goes to the second. An invoice with lines of both types appears twice and
                    ' gets both calls. These calls run before the refill, so the copy below reads
                    ' the detail rows as they stand after them.
                    If dsC.Tables("TUKARTAMBAH").Rows(nC).Item("TIPE_BARANG").ToString = "M" Then
                        ExecuteSQL("call sp_createSNTUKARTAMBAH1('" & dsC.Tables("TUKARTAMBAH").Rows(nC).Item("NO_FAKTUR").ToString & "','N')")
                    Else
                        ExecuteSQL("call sp_createSNTUKARTAMBAH2('" & dsC.Tables("TUKARTAMBAH").Rows(nC).Item("NO_FAKTUR").ToString & "','N')")
                    End If
                Next
            End If
        End If

        ' The scratch table is emptied first so it holds only the rows of this run.
        sSQL = "DELETE FROM LTUKARTAMBAH" & vbCrLf
        ExecuteSQL(sSQL)

        ' The column list and the SELECT list must match one for one and in the same order, so a
        ' new column has to be added to both. B.INPOS is renamed INPOS_BRG because the header's
        ' INPOS already fills the INPOS column.
        sSQL = "INSERT INTO LTUKARTAMBAH(SORT1,CABANG,NO_FAKTUR,REF,TGL,SUPP,NSUPP,PELANGGAN,NPELANGGAN,SALESMAN,NSALESMAN,KET,TOTAL_MASUK,TOTAL_KELUAR,NETTO,TERIMA,NILAI_TERIMA,BAYAR,NILAI_BAYAR," & vbCrLf
        sSQL = sSQL & "TGL_INPUT,USER_NAME,ICETAK,LAST_USER_PRINT,INPOS,INPOS2,INPOS3,TIPE_BARANG,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,SN,INPOS_BRG,RECNUM)" & vbCrLf
        sSQL = sSQL & "SELECT " & FLDKel & " AS SORT1,A.CABANG,A.NO_FAKTUR,A.REF,A.TGL,A.SUPP,MSUPPLIER.NAMA AS NSUPP,A.PELANGGAN,MPELANGGAN.NAMA AS NPELANGGAN,A.SALESMAN,MSALESMAN.NAMA AS NSALESMAN,A.KET,A.TOTAL_MASUK,A.TOTAL_KELUAR,A.NETTO,A.TERIMA,A.NILAI_TERIMA,A.BAYAR,A.NILAI_BAYAR," & vbCrLf
        sSQL = sSQL & "A.TGL_INPUT,A.USER_NAME,A.ICETAK,A.LAST_USER_PRINT,A.INPOS,A.INPOS2,A.INPOS3,B.TIPE_BARANG,B.KLP,B.KODE,B.TRACKING,B.NAMA,B.GD,B.QTY,B.SATUAN,B.DISC1,B.NILAI_DISC1,B.DISC2,B.NILAI_DISC2,B.DISC3,B.NILAI_DISC3,B.DISC,B.NILAI_DISC,B.HARGA,TOTAL,B.SN,B.INPOS AS INPOS_BRG,B.RECNUM" & vbCrLf
        ' The inner joins drop any transaction whose customer, salesman, supplier or item has no
        ' master row.
        sSQL = sSQL & "FROM TTUKARTAMBAHA A INNER JOIN TTUKARTAMBAHB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE" & vbCrLf
        sSQL = sSQL & "INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE" & vbCrLf
        sSQL = sSQL & s & vbCrLf
        ExecuteSQL(sSQL)

        ' RangeTgl always shows the two date pickers in dd/MM/yyyy, even when the chosen criteria
        ' adds no date filter. NamaPerusahaan comes from MSYSTEM with a "" default. The boolean
        ' argument is False only when cboSN is at index 0.
        ShowReportRibbon(Application.StartupPath & "\Report\LTukarTambah.repx", "", {"RangeTgl", "NamaPerusahaan"}, {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}, "Print Laporan Tukar Tambah", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapTukarTambah_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' The buttons take their images from the main form's shared image list. The default range runs
    ''' from the first day of the current month to now.
    ''' </summary>
    Private Sub frmLapTukarTambah_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch controls are hidden first and shown only when bAdaToko is set, which is also
        ' the only case in which the run button reads txtToko.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If

        txtPelanggan_d.Focus()
    End Sub

    Private Sub frmLapTukarTambah_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the group box 25 pixels smaller than the form in each dimension as the form
        ' resizes.
        GroupControl1.Height = Me.Height - 25
        GroupControl1.Width = Me.Width - 25
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On confirm, sValues(1) lines up with KODE, the second column of the prompt's SELECT, so the
    ''' code rather than the name goes into the box. Its EditValueChanged handler then fills in the
    ''' name.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
        New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus along the filter fields, and F1 opens the same prompt as the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
            New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
        New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub
    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
            New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the customer prompt; index 1 is KODE.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
        New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub
    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
            New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists sales invoices from TJUALA joined to customers, newest first by date and then by
    ''' number. When the branch feature is on, only rows for the current branch sToko are listed.
    ''' Index 0 is NO_FAKTUR.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' ") & "", "TJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
        New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub
    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' ") & "", "TJUALA", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
            New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' ") & "", "TJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
        New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter leads from the invoice range to the criteria combo, which in turn leads to the dates.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' ") & "", "TJUALA", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
            New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub
    ''' <summary>
    ''' After the date range, focus moves to the item group.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 is KODE, so the group code goes into the box.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                   New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
        New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
            New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' One prompt row fills group, code and name together (indexes 2, 3 and 0). The group therefore
    ''' always matches the chosen item, and the run button filters on the two as a pair.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
        New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                          New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
            New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column 0 of this prompt is PN.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                     New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
       New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub
    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                     New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
            New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                   New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
   New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                   New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
           New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Warehouses with TIPE '1' are left out of the list. A NULL TIPE counts as '0', so those
    ''' warehouses still appear.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The name is looked up on every edit, and an unknown code clears the name box through the ""
    ''' default.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the branch field, or runs the report directly when the branch feature is
    ''' off, since the price combo is then the last field.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then txtToko.Focus() Else SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MTOKO UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MTOKO", _
                 New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
        New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' The prompt lists MTOKO branches plus the company row from MSystem; index 1 is the code
    ''' column in both halves of the UNION. On Enter, an empty field opens the prompt instead of
    ''' running the report, and a filled one runs it.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MTOKO UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MTOKO", _
                New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
            New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MTOKO UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MTOKO", _
                              New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                    New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_d.Focus()
    End Sub

    ''' <summary>
    ''' Only the caption changes here; the run button reads cboKriteria itself when it builds the
    ''' query.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change, and the "" default clears the name when no customer matches.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlStr(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MTOKO", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
