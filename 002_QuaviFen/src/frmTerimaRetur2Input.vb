' Records, one serial at a time, goods received back from a supplier against an earlier purchase
' return. The user picks a returned serial that the header supplier has not yet sent back, then
' enters the replacement serial, item and warehouse. SimpanData validates these choices, then
' writes a TTERIMARETUR2B line, stamps the return detail in TRETURBELI2C as received, marks the
' old serial out in STATUS_SN and inserts or reactivates the replacement as in stock. Supplier,
' receipt number, date, reference and note all come from the frmTerimaRetur2 default instance, and
' its grid is refreshed after each save. PanelControl1 drives a two-click save: the first click
' reveals the price fields when item names differ, and the second click saves.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports BELREVEX
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Relies on the shared sSQL text and the sValues array filled by the prompt helpers, so every
''' lookup builds sSQL immediately before calling ShowPrompt or ShowPromptBarang and reads sValues
''' immediately after.
''' </summary>
Public Class frmTerimaRetur2Input

    ''' <summary>
    ''' Each time the form is activated, focus returns to the returned-serial box, so entry always
    ''' restarts from the first field.
    ''' </summary>
    Private Sub frmTerimaRetur2Input_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        txtSNLama.Focus()
    End Sub
    ''' <summary>
    ''' Hiding the price panel on close matters because SimpanData uses PanelControl1.Visible to
    ''' know whether it is on the first or second click; a panel left visible would skip the
    ''' name-difference step on the next opening.
    ''' </summary>
    Private Sub frmTerimaRetur2Input_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        PanelControl1.Visible = False
    End Sub
    ''' <summary>
    ''' Escape behaves like the cancel button: it clears both the returned and the received halves
    ''' of the form, then closes it.
    ''' </summary>
    Private Sub frmTerimaRetur2Input_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Clearing txtSNLama also fires its EditValueChanged handler, which finds no pending
            ' row for an empty serial and blanks the dependent fields a second time.
            txtSNLama.Text = "" : txtNoFaktur.Text = "" : txtNamaBarang.Text = "" : txtKlpRetur.Text = "" : txtKodeRetur.Text = "" : txtGDRetur.Text = "" : txtHarga.Value = 0 : memoKerusakan.Text = ""
            txtGD2.Text = "" : txtNamaBarang2.Text = "" : txtKLP.Text = "" : txtKode.Text = "" : txtSNPengganti.Text = "" : txtHarga2.Value = 0
            txtSNLama.Focus()
            Me.Close()
        End If
    End Sub
    Private Sub frmTerimaRetur2Input_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Cancel button; it performs the same reset and close as the Escape key on the form.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        txtSNLama.Text = "" : txtNoFaktur.Text = "" : txtNamaBarang.Text = "" : txtKlpRetur.Text = "" : txtKodeRetur.Text = "" : txtGDRetur.Text = "" : txtHarga.Value = 0 : memoKerusakan.Text = ""
        txtGD2.Text = "" : txtNamaBarang2.Text = "" : txtKLP.Text = "" : txtKode.Text = "" : txtSNPengganti.Text = "" : txtHarga2.Value = 0
        txtSNLama.Focus()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lookup of returned serials for the header supplier whose TRETURBELI2C row has an empty or
    ''' null IMEI_TERIMA, so serials already received back never appear. The sValues indexes follow
    ''' the SELECT column order: 0 SN, 1 NAMA, 2 BUKTI, 5 KERUSAKAN, 6 KLP, 7 KODE.
    ''' </summary>
    Private Sub txtSNLama_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSNLama.ButtonClick
        sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,IFNULL(C.KERUSAKAN,'') AS KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
        sSQL = sSQL & "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG " & _
                    "WHERE A.SUPP='" & SqlStr(frmTerimaRetur2.txtSupp.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf
        ' The caption, width and visibility arrays are parallel to the eight SELECT columns; KLP
        ' and KODE get width 0 and False so they stay hidden but still reach sValues.
        If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, New Boolean() {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, _
                        eJTrans.Master, "", "") = True Then
            txtSNLama.Text = sValues(0)
            txtNoFaktur.Text = sValues(2)
            txtNamaBarang.Text = sValues(1)
            txtKlpRetur.Text = sValues(6)
            txtKodeRetur.Text = sValues(7)
            ' The warehouse is read from the serial's current STATUS_SN row rather than from the
            ' GD column shown in the prompt, so it reflects where the serial is recorded now.
            txtGDRetur.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSNLama.Text) & "'", "GD", "").ToString
            memoKerusakan.Text = sValues(5)
        End If
    End Sub
    ''' <summary>
    ''' Runs on every change, including each typed character and programmatic assignment. The
    ''' existence pre-check does not filter by supplier; the supplier filter is applied in the query
    ''' below, so a serial pending only for another supplier passes the pre-check, returns no row,
    ''' and leaves the detail fields as they were.
    ''' </summary>
    Private Sub txtSNLama_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSNLama.EditValueChanged
        If bValidFieldValue("TRETURBELI2C", "SN='" & SqlStr(txtSNLama.Text) & "' AND IFNULL(IMEI_TERIMA,'')=''") Then
            sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,IFNULL(C.KERUSAKAN,'') AS KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG " & _
                        "WHERE A.SUPP='" & SqlStr(frmTerimaRetur2.txtSupp.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')='' AND C.SN='" & SqlStr(txtSNLama.Text) & "'" & vbCrLf
            Dim DataSN As New DataSet()
            DataSN = GetDataSet("TRETURBELI2C", sSQL)
            ' Takes only the first row; the same serial pending on several return invoices of this
            ' supplier would show the first one the database returns.
            If DataSN.Tables("TRETURBELI2C").Rows.Count > 0 Then
                txtNoFaktur.Text = DataSN.Tables("TRETURBELI2C").Rows(0)("BUKTI").ToString
                txtKlpRetur.Text = DataSN.Tables("TRETURBELI2C").Rows(0)("KLP").ToString
                txtKodeRetur.Text = DataSN.Tables("TRETURBELI2C").Rows(0)("KODE").ToString
                txtNamaBarang.Text = DataSN.Tables("TRETURBELI2C").Rows(0)("NAMA").ToString
                txtGDRetur.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSNLama.Text) & "'", "GD", "").ToString
                memoKerusakan.Text = DataSN.Tables("TRETURBELI2C").Rows(0)("KERUSAKAN").ToString
            End If
        Else
            txtNoFaktur.Text = ""
            txtKlpRetur.Text = ""
            txtKodeRetur.Text = ""
            txtNamaBarang.Text = ""
            txtGDRetur.Text = ""
            memoKerusakan.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Enter opens the lookup only when the box is empty and otherwise moves on to the replacement
    ''' serial; F1 always opens the lookup. Both paths fill the same fields as the button lookup.
    ''' </summary>
    Private Sub txtSNLama_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSNLama.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSNLama.Text = "" Then
                sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,IFNULL(C.KERUSAKAN,'') AS KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG " & _
                            "WHERE A.SUPP='" & SqlStr(frmTerimaRetur2.txtSupp.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf
                If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, New Boolean() {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, _
                                eJTrans.Master, "", "") = True Then
                    txtSNLama.Text = sValues(0)
                    txtNoFaktur.Text = sValues(2)
                    txtNamaBarang.Text = sValues(1)
                    txtKlpRetur.Text = sValues(6)
                    txtKodeRetur.Text = sValues(7)
                    txtGDRetur.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSNLama.Text) & "'", "GD", "").ToString
                    memoKerusakan.Text = sValues(5)
                End If
            Else
                txtSNPengganti.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,IFNULL(C.KERUSAKAN,'') AS KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG " & _
                        "WHERE A.SUPP='" & SqlStr(frmTerimaRetur2.txtSupp.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf
            If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, New Boolean() {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, _
                        eJTrans.Master, "", "") = True Then
                txtSNLama.Text = sValues(0)
                txtNoFaktur.Text = sValues(2)
                txtNamaBarang.Text = sValues(1)
                txtKlpRetur.Text = sValues(6)
                txtKodeRetur.Text = sValues(7)
                txtGDRetur.Text = GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSNLama.Text) & "'", "GD", "").ToString
                memoKerusakan.Text = sValues(5)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Warehouse lookup. Only TIPE null, '0' or '1' are listed. For a user other than ADMINISTRATOR
    ''' (case-insensitive), single-branch mode with MSYSTEM.MLOGIN_GD = "0" limits the list to that
    ''' user's MLOGIN_GD rows unless the user has an 'SG' row. For example, a user with rows A and B
    ''' sees only A and B, and adding an SG row shows all. In multi-branch mode without bAdaToko,
    ''' the list is limited to branch sToko.
    ''' </summary>
    Private Sub txtGD2_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD2.ButtonClick
        sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0') IN ('0','1') "
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                        ' The appended clauses start with "AND" and rely on the trailing space
                        ' left after the base WHERE text.
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL = sSQL & "AND CABANG='" & SqlStr(sToko) & "' "
                End If
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.GUDANG, eJTrans.Master, "", "") = True Then
            txtGD2.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter on an empty or unknown warehouse code opens the lookup; Enter on a code found in
    ''' MGUDANG triggers the save button directly, making this the last field before saving when no
    ''' price panel is needed.
    ''' </summary>
    Private Sub txtGD2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' VB's Or evaluates both operands, so the MGUDANG existence query runs even when the
            ' box is empty.
            If txtGD2.Text = "" Or bValidFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD2.Text) & "'") = False Then
                sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0') IN ('0','1') "
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bMultiCabang = False Then
                        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                            End If
                        End If
                    Else
                        If bAdaToko = False Then
                            sSQL = sSQL & "AND CABANG='" & SqlStr(sToko) & "' "
                        End If
                    End If
                End If
                If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.GUDANG, eJTrans.Master, "", "") = True Then
                    txtGD2.Text = sValues(0)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0') IN ('0','1') "
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "')"
                        End If
                    End If
                Else
                    If bAdaToko = False Then
                        sSQL = sSQL & "AND CABANG='" & SqlStr(sToko) & "' "
                    End If
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.GUDANG, eJTrans.Master, "", "") = True Then
                txtGD2.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the warehouse name; an unknown code falls back to the empty default, which leaves the
    ''' label blank.
    ''' </summary>
    Private Sub txtGD2_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD2.EditValueChanged
        txtNamaGD2.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD2.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Item lookup listing every MBARANG row with its stock summed across MGUDANGDETIL. The LEFT
    ''' JOIN keeps items with no stock rows, and IFNULL makes their total 0. The sValues indexes are
    ''' 0 NAMA, 6 KODE and 7 KLP; KLP and KODE are hidden but needed by the save.
    ''' </summary>
    Private Sub txtNamaBarang2_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNamaBarang2.ButtonClick
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A " & _
            "LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, _
                        False, New String() {"NAMA"}, New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0}, New Boolean() {True, False, True, True, True, True, False, False, False}, True) = True Then
            txtNamaBarang2.Text = sValues(0)
            txtKLP.Text = sValues(7)
            txtKode.Text = sValues(6)
        End If
    End Sub
    ''' <summary>
    ''' Enter opens the lookup when the name or the hidden group code is missing, so a name without
    ''' KLP forces a fresh pick. Otherwise focus moves on to the warehouse; F1 always opens the
    ''' lookup.
    ''' </summary>
    Private Sub txtNamaBarang2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNamaBarang2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtNamaBarang2.Text = "" Or txtKLP.Text = "" Then
                sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A " & _
                    "LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
                If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, _
                                False, New String() {"NAMA"}, New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0}, New Boolean() {True, False, True, True, True, True, False, False, False}, True) = True Then
                    txtNamaBarang2.Text = sValues(0)
                    txtKLP.Text = sValues(7)
                    txtKode.Text = sValues(6)
                End If
            Else
                txtGD2.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A " & _
                "LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN) TBA "
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, _
                            False, New String() {"NAMA"}, New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0}, New Boolean() {True, False, True, True, True, True, False, False, False}, True) = True Then
                txtNamaBarang2.Text = sValues(0)
                txtKLP.Text = sValues(7)
                txtKode.Text = sValues(6)
            End If
        End If
    End Sub
    Private Sub txtNamaBarang2_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNamaBarang2.EditValueChanged
    End Sub
    ''' <summary>
    ''' When the same physical unit comes back, the item identity is copied from the returned item.
    ''' This lets the name-equality check in SimpanData pass without a lookup, because typing into
    ''' the name box is blocked.
    ''' </summary>
    Private Sub txtSNPengganti_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSNPengganti.EditValueChanged
        If txtSNPengganti.Text = txtSNLama.Text Then
            txtKLP.Text = txtKlpRetur.Text
            txtKode.Text = txtKodeRetur.Text
            txtNamaBarang2.Text = txtNamaBarang.Text
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from the replacement serial to the item name, following the field order the save
    ''' expects.
    ''' </summary>
    Private Sub txtSNPengganti_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSNPengganti.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNamaBarang2.Focus()
        End If
    End Sub
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        SimpanData()
    End Sub
    ''' <summary>
    ''' Validates in a fixed order and exits at the first failure: returned serial, supplier match,
    ''' warehouse, replacement serial, item name rules, prices. It then writes everything inside one
    ''' transaction on CON. A failed write does not stop the later statements; it only decides
    ''' between commit and rollback at the end.
    ''' </summary>
    Private Sub SimpanData()
        ' Declared outside the Try so the Catch can hand it to BatalkanTransaksi; it is still
        ' Nothing if an exception occurs before BeginTransaction.
        Dim trans As MySqlTransaction = Nothing
        Try
            If txtSNLama.Text = "" Then
                MsgBox("Imei Retur tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSNLama.Focus()
                Exit Sub
            End If
            ' The returned serial must already exist in STATUS_SN, because the update further down
            ' only modifies an existing row and never inserts one for it.
            If bValidFieldValue("STATUS_SN", "SN='" & SqlStr(txtSNLama.Text) & "'") = False Then
                MsgBox("Imei tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSNLama.Focus()
                Exit Sub
            End If
            'cek apakah imei tersebut beli dari supplier yang sama pada saat transaksi terima retur 2
            sSQL = "SELECT A.SUPP,C.SN,C.INPOS FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & _
                        " INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG" & _
                        " WHERE C.SN='" & SqlStr(txtSNLama.Text) & "' ORDER BY A.TGL DESC LIMIT 1"
            ' Only the most recent return of this serial, by TGL, is compared with the header
            ' supplier. If no return row exists, the check is skipped.
            Dim DSRetur As New DataSet
            DSRetur = GetDataSet("RETUR", sSQL)
            If DSRetur.Tables("RETUR").Rows.Count > 0 Then
                ' A plain .NET string comparison, so it is case- and space-sensitive against the
                ' header supplier text.
                If DSRetur.Tables("RETUR").Rows(0).Item("SUPP").ToString() <> frmTerimaRetur2.txtSupp.Text Then
                    MsgBox("Imei bukan dari supplier yang sama pada saat retur.", MsgBoxStyle.Exclamation)
                    txtSNLama.Focus()
                    StatusSN(txtSNLama.Text, "", False)
                    Exit Sub
                End If
            End If

            If txtGD2.Text = "" Then
                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtGD2.Focus()
                Exit Sub
            End If
            'cek apakah gudang yg diinput terdaftar di master user, khusus untuk activity tertentu
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='" & SqlStr(txtGD2.Text) & "' AND UID='" & SqlStr(sUserName) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                txtGD2.Focus()
                                Exit Sub
                            End If
                        End If
                    Else
                        If bValidFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD2.Text) & "'") = False Then
                            MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                            txtGD2.Focus()
                            Exit Sub
                        End If
                    End If
                Else
                    If bValidFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD2.Text) & "'") = False Then
                        MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                        txtGD2.Focus()
                        Exit Sub
                    End If
                End If
            End If
            'simpan

            If txtSNPengganti.Text = "" Then
                MsgBox("IMEI Terima tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSNPengganti.Focus()
                Exit Sub
            End If
            ' A replacement serial already recorded as in stock (MK 'M') is refused. An 'out'
            ' serial is allowed here and handled later with a confirmation inside the transaction.
            If bValidFieldValue("STATUS_SN", "SN='" & SqlStr(txtSNPengganti.Text) & "'") = True Then
                If GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSNPengganti.Text) & "'", "MK", "").ToString = "M" Then
                    StatusSN(txtSNPengganti.Text, "", False)
                    txtSNPengganti.Focus()
                    Exit Sub
                End If
            End If
            ' Getting back the same serial requires the same item name, compared
            ' case-insensitively. Without a lookup the names are equal because of the auto-copy in
            ' txtSNPengganti_EditValueChanged.
            If txtSNLama.Text = txtSNPengganti.Text Then
                If txtNamaBarang.Text.ToUpper <> txtNamaBarang2.Text.ToUpper Then
                    MsgBox("Nama Barang Imei Terima berbeda dengan Nama Barang Imei Retur.", MsgBoxStyle.Information, "Pesan")
                    txtNamaBarang2.Focus()
                    Exit Sub
                End If
            End If
            ' A different serial with the same item name gets both prices from the returned
            ' serial's last purchase price. With a different name, the prices are left as typed in
            ' the panel.
            If txtSNLama.Text <> txtSNPengganti.Text Then
                If GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSNPengganti.Text) & "'", "JFORM", "").ToString = "A2" Then
                    'imei pem.stock saldo awal tidak bisa diretur dan diganti
                    StatusSN(txtSNPengganti.Text, "", False)
                    txtSNPengganti.Focus()
                    Exit Sub
                End If
                If txtNamaBarang.Text.ToUpper = txtNamaBarang2.Text.ToUpper Then 'Jika imei pengganti tidak sama seperti imei retur, tapi nama barang sama seperti yang diretur, maka ambil nilai modalnya
                    txtHarga.Value = GetHargaBeliImeiTerakhir(txtSNLama.Text)
                    txtHarga2.Value = txtHarga.Value
                End If
            Else
                ' When the same serial comes back, both prices are always recalculated,
                ' overwriting anything typed into the panel.
                txtHarga.Value = GetHargaBeliImeiTerakhir(txtSNLama.Text)
                txtHarga2.Value = txtHarga.Value
            End If
            ' Two-click save. First click: if the panel is hidden and the names differ, the panel
            ' is shown and the save stops so the user can enter cost prices for the new item.
            ' Second click: the panel is visible, so only zero prices need confirming. For
            ' example, returning one item and receiving a different one needs two clicks, while
            ' matching names save in one.
            If PanelControl1.Visible = False Then
                If txtNamaBarang.Text.ToUpper <> txtNamaBarang2.Text.ToUpper Then   'Jika nama barangnya berbeda, maka harus diinput harga modal berdasarkan nama barang baru
                    PanelControl1.Visible = True
                    Exit Sub
                End If
            Else
                If txtHarga.Value = 0 Then
                    If MsgBox("Apakah Harga Modal Imei Retur disengaja ingin dibuat tanpa ada Harga (Harga Nol)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.No Then
                        txtHarga.Focus()
                        Exit Sub
                    End If
                End If
                If txtHarga2.Value = 0 Then
                    If MsgBox("Apakah Harga Modal Imei Terima disengaja ingin dibuat tanpa ada Harga (Harga Nol)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.No Then
                        txtHarga2.Focus()
                        Exit Sub
                    End If
                End If
            End If

            ' Both INPOS values are resolved before the connection opens. The same-serial case
            ' reuses the returned serial's value so both sides of the record carry the same one.
            Dim sInpos As String = GetINPOS(txtSNLama.Text)
            Dim sInpos2 As String = ""
            If txtSNLama.Text = txtSNPengganti.Text Then
                sInpos2 = sInpos
            Else
                sInpos2 = GetINPOS(txtSNPengganti.Text)
            End If
            ' CON is not declared in this method; a new connection is assigned to it on each save
            ' and closed on both the commit and rollback paths.
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            'START TRANSACTION   
            trans = CON.BeginTransaction()
            ' Stays True only while every bExecuteSQL call reports success; any False result makes
            ' the final step roll back instead of commit.
            Dim sukses As Boolean = True
            ' One line pairs the returned side (the _RETUR columns, with the return warehouse and
            ' price) with the received side. NO_FAKTUR is the header receipt number and NO_RETUR
            ' is the original return invoice. Prices use the invariant culture so the decimal
            ' separator is always '.', for example 1500000.5 rather than 1500000,5 under a comma
            ' locale.
            sSQL = "INSERT INTO TTERIMARETUR2B(NO_FAKTUR,SN_RETUR,KLP_RETUR,KODE_RETUR,GD_RETUR,INPOS_RETUR,NAMA_RETUR,HARGA_RETUR,SN,KLP,KODE,INPOS,NAMA,HARGA,GD,KERUSAKAN,NO_RETUR) VALUES (" & vbCrLf
            sSQL = sSQL & "'" & SqlStr(frmTerimaRetur2.txtFaktur.Text) & "','" & SqlStr(txtSNLama.Text) & "','" & SqlStr(txtKlpRetur.Text) & "','" & SqlStr(txtKodeRetur.Text) & "','" & SqlStr(txtGDRetur.Text) & "'," & _
                        "'" & SqlStr(sInpos) & "','" & SqlStr(txtNamaBarang.Text) & "','" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "'," & _
                        "'" & SqlStr(txtSNPengganti.Text) & "','" & SqlStr(txtKLP.Text) & "','" & SqlStr(txtKode.Text) & "','" & SqlStr(sInpos2) & "','" & SqlStr(txtNamaBarang2.Text) & "','" & txtHarga2.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "'," & _
                        "'" & SqlStr(txtGD2.Text) & "','" & SqlStr(memoKerusakan.Text) & "','" & SqlStr(txtNoFaktur.Text) & "')"
            If bExecuteSQL(sSQL, True, False) = False Then
                sukses = False
            End If
            ' Filling IMEI_TERIMA is what removes this serial from every lookup in this form,
            ' since they all require an empty IMEI_TERIMA. The row is matched by return invoice
            ' and serial.
            sSQL = "UPDATE TRETURBELI2C SET BUKTI_TERIMA='" & SqlStr(frmTerimaRetur2.txtFaktur.Text) & "',IMEI_TERIMA='" & SqlStr(txtSNPengganti.Text) & "',HARGA_TERIMA='" & txtHarga2.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "'," & _
                    "KLP_TERIMA='" & SqlStr(txtKLP.Text) & "',KODE_TERIMA='" & SqlStr(txtKode.Text) & "'," & _
                    "NAMA_TERIMA='" & SqlStr(txtNamaBarang2.Text) & "',TGL_TERIMA='" & frmTerimaRetur2.dtTgl.DateTime.ToString("yyyy/MM/dd") & "',REF_TERIMA='" & SqlStr(frmTerimaRetur2.txtRef.Text) & "' WHERE NO_FAKTUR='" & SqlStr(txtNoFaktur.Text) & "' AND SN='" & SqlStr(txtSNLama.Text) & "'"
            If bExecuteSQL(sSQL, True, False) = False Then
                sukses = False
            End If
            'Update Status SN :
            sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & SqlStr(sInpos) & "',JFORM='K1',NFORM='Terima Retur 2 (Imei Retur)',BUKTI='" & SqlStr(frmTerimaRetur2.txtFaktur.Text) & "',REF='" & SqlStr(frmTerimaRetur2.txtRef.Text) & "',"
            sSQL = sSQL & "TGL='" & frmTerimaRetur2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlStr(frmTerimaRetur2.txtSupp.Text) & "',NRELASI='" & SqlStr(frmTerimaRetur2.txtNamaSupp.Text) & "',GD='" & SqlStr(txtGDRetur.Text) & "',NGD='" & SqlStr(GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGDRetur.Text) & "'", "NAMA", "").ToString) & "'," & _
                        "GD2='',NGD2='',HARGA=" & txtHarga2.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlStr(frmTerimaRetur2.txtKet.Text) & "',KERUSAKAN='" & SqlStr(memoKerusakan.Text) & "' WHERE SN='" & SqlStr(txtSNLama.Text) & "'"
            If bExecuteSQL(sSQL, True, False) = False Then
                sukses = False
            End If
            'apabila imei pengganti tidak tersedia dalam status_sn maka diinputkan disini
            If bValidFieldValue("STATUS_SN", "SN='" & SqlStr(txtSNPengganti.Text) & "'") = False Then
                sSQL = "INSERT INTO STATUS_SN(SN,KLP,KODE,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,SERVICE)"
                sSQL = sSQL & "VALUES ('" & SqlStr(txtSNPengganti.Text) & "','" & SqlStr(txtKLP.Text) & "','" & SqlStr(txtKode.Text) & "','M','" & SqlStr(sInpos2) & "','K2','Terima Retur 2 (Imei Ganti)','" & SqlStr(frmTerimaRetur2.txtFaktur.Text) & "',"
                sSQL = sSQL & "'" & SqlStr(frmTerimaRetur2.txtRef.Text) & "','" & frmTerimaRetur2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                sSQL = sSQL & "'" & SqlStr(frmTerimaRetur2.txtSupp.Text) & "','" & SqlStr(frmTerimaRetur2.txtNamaSupp.Text) & "','" & SqlStr(txtGD2.Text) & "','" & SqlStr(GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD2.Text) & "'", "NAMA", "").ToString) & "',"
                sSQL = sSQL & "'',''," & txtHarga2.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlStr(frmTerimaRetur2.txtKet.Text) & "','N')"
                If bExecuteSQL(sSQL, True, False) = False Then
                    sukses = False
                End If
            Else
                ' An existing replacement marked out can be re-entered as stock only if the user
                ' answers Yes. Answering No skips this update, but the earlier statements still
                ' commit.
                If GetFieldValue("STATUS_SN", "SN='" & SqlStr(txtSNPengganti.Text) & "'", "MK", "").ToString = "K" Then
                    If MsgBox("Imei sudah keluar. Apakah Imei tetap ingin diinput sebagai stock baru?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                        sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & SqlStr(sInpos2) & "',JFORM='K2',NFORM='Terima Retur 2 (Imei Ganti)',BUKTI='" & SqlStr(frmTerimaRetur2.txtFaktur.Text) & "',REF='" & SqlStr(frmTerimaRetur2.txtRef.Text) & "',"
                        sSQL = sSQL & "TGL='" & frmTerimaRetur2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlStr(frmTerimaRetur2.txtSupp.Text) & "',NRELASI='" & SqlStr(frmTerimaRetur2.txtNamaSupp.Text) & "',GD='" & SqlStr(txtGD2.Text) & "',NGD='" & SqlStr(GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD2.Text) & "'", "NAMA", "").ToString) & "'," & _
                                    "GD2='',NGD2='',HARGA=" & txtHarga2.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlStr(frmTerimaRetur2.txtKet.Text) & "' WHERE SN='" & SqlStr(txtSNPengganti.Text) & "'"
                        If bExecuteSQL(sSQL, True, False) = False Then
                            sukses = False
                        End If
                    End If
                Else
                    ' Any other MK value stops the save. This path rolls back and closes CON
                    ' itself, then exits before the panel is hidden or the parent grid is
                    ' refreshed.
                    MsgBox("Imei masih terdaftar sebagai stock disystem.", MsgBoxStyle.Exclamation, "Perhatian")
                    StatusSN(txtSNPengganti.Text, "", False)
                    txtSNPengganti.Focus()
                    trans.Rollback()
                    CON.Close()
                    Exit Sub
                End If
            End If
            ' On commit, every field is cleared and focus returns to the first box so the next
            ' serial can be entered without reopening the form. On rollback, the inputs stay for
            ' correction. Both paths hide the panel and reload the parent grid for the current
            ' receipt number.
            If sukses = True Then
                trans.Commit()  'Apply the changes
                txtSNLama.Text = "" : txtNoFaktur.Text = "" : txtNamaBarang.Text = "" : txtKlpRetur.Text = "" : txtKodeRetur.Text = "" : txtGDRetur.Text = "" : txtHarga.Value = 0 : memoKerusakan.Text = ""
                txtGD2.Text = "" : txtNamaBarang2.Text = "" : txtKLP.Text = "" : txtKode.Text = "" : txtSNPengganti.Text = "" : txtHarga2.Value = 0
                txtSNLama.Focus()
            Else
                trans.Rollback()
            End If
            CON.Close()
            PanelControl1.Visible = False
            frmTerimaRetur2.RefreshGrid(frmTerimaRetur2.txtFaktur.Text, "")
        Catch ex As Exception
            ' Any exception, including one from the validation queries, goes through
            ' BatalkanTransaksi with whatever trans and CON hold at that moment, then the message
            ' is shown.
            BatalkanTransaksi(trans, CON)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Enter on the received price saves directly, ending the panel's two-field entry.
    ''' </summary>
    Private Sub txtHarga2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHarga2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Marking every keypress handled stops typing into the item name. It can only be set by the
    ''' lookup or by the same-serial copy, which keeps KLP and KODE consistent with the name.
    ''' </summary>
    Private Sub txtNamaBarang2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNamaBarang2.KeyPress
        e.Handled = True
    End Sub
    Private Sub txtHarga2_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHarga2.EditValueChanged
    End Sub
    Private Sub txtHarga_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHarga.EditValueChanged
    End Sub
    ''' <summary>
    ''' Enter moves from the returned price to the received price inside the panel.
    ''' </summary>
    Private Sub txtHarga_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHarga2.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Shows the name of the return warehouse; an unknown or empty code leaves the label blank
    ''' through the empty default.
    ''' </summary>
    Private Sub txtGDRetur_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGDRetur.EditValueChanged
        txtNamaGDRetur.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGDRetur.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Calls to SqlStr inside this class resolve to this member. A Nothing value becomes an empty
    ''' string, and anything else goes through MySqlHelper.EscapeString so it can sit inside the
    ''' single-quoted literals built above.
    ''' </summary>
    Private Shared Function SqlStr(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function
End Class
