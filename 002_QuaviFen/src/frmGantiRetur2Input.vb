' Records the replacement of a returned serial-numbered item with another serial for the customer
' and document open on frmGantiRetur2. The user picks the returned serial from that customer's
' return lines that have no replacement yet, then the replacement serial, its warehouse and the
' prices. SimpleButton1 either re-prices an existing TGANTIRETUR2B row when bEdit is True, or
' calls SimpanData. SimpanData validates, may stop once to reveal the price panel, then inserts
' the detail line and updates TRETURJUAL2C and both STATUS_SN rows, committing only when all four
' statements succeed. Handlers share the module-level sSQL and sValues, and they read the header
' fields of frmGantiRetur2 directly.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient

Public Class frmGantiRetur2Input
    ''' <summary>
    ''' When True, SimpleButton1 only rewrites the prices of the TGANTIRETUR2B row whose RECNUM is
    ''' in txtRecnum and then closes the form. Nothing in this form sets it.
    ''' </summary>
    Public bEdit As Boolean = False

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal, and callers still add the
    ''' quotes themselves. Nothing becomes an empty string, so the string concatenations that use it
    ''' never meet a null.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function
    ''' <summary>
    ''' Cancel button: it performs the same reset and close as Escape in the form's KeyDown handler.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        txtSNLama.Text = ""
        txtNoFaktur.Text = ""
        txtNamaBarang.Text = ""
        txtKlpRetur.Text = ""
        txtKodeRetur.Text = ""
        txtHarga.Value = 0
        txtGD2.Text = ""
        txtNamaBarang2.Text = ""
        txtKlpGanti.Text = ""
        txtKodeGanti.Text = ""
        txtSNPengganti.Text = ""
        txtHarga2.Value = 0
        txtHargaModal.Value = 0

        txtSNLama.Focus()
        Me.Close()
    End Sub

    Private Sub frmGantiRetur2Input_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSNLama.Focus()
    End Sub

    ''' <summary>
    ''' Hiding the price panel here means the next showing of the form starts in the first stage of
    ''' SimpanData's two-step price check, which is driven by the panel's visibility.
    ''' </summary>
    Private Sub frmGantiRetur2Input_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        PanelControl1.Visible = False
    End Sub

    Private Sub frmGantiRetur2Input_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            txtSNLama.Text = ""
            txtNoFaktur.Text = ""
            txtNamaBarang.Text = ""
            txtKlpRetur.Text = ""
            txtKodeRetur.Text = ""
            txtHarga.Value = 0
            txtGD2.Text = ""
            txtNamaBarang2.Text = ""
            txtKlpGanti.Text = ""
            txtKodeGanti.Text = ""
            txtSNPengganti.Text = ""
            txtHarga2.Value = 0
            txtHargaModal.Value = 0

            txtSNLama.Focus()
            Me.Close()
        End If
    End Sub

    Private Sub frmGantiRetur2Input_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Lists only lines from returns of the customer on frmGantiRetur2 whose IMEI_GANTI is empty,
    ''' meaning lines not yet replaced. The sValues indexes follow the SELECT column order: 0 SN, 1
    ''' NAMA, 2 BUKTI, 6 KLP, 7 KODE. The last two columns are hidden because their width is 0.
    ''' </summary>
    Private Sub txtSNLama_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSNLama.ButtonClick
        sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" & vbCrLf
        sSQL = sSQL & "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & SqlText(frmGantiRetur2.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')=''" & vbCrLf
        If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, {"SN"}, {140, 300, 150, 60, 150, 250, 0, 0}, {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSNLama.Text = sValues(0)
            txtNoFaktur.Text = sValues(2)
            txtNamaBarang.Text = sValues(1)
            txtKlpRetur.Text = sValues(6)
            txtKodeRetur.Text = sValues(7)

            ' The return warehouse comes from the serial's current STATUS_SN row, not from the
            ' B.GD column shown in the prompt.
            txtGDRetur.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNLama.Text) & "'", "GD", "").ToString

        End If
    End Sub

    ''' <summary>
    ''' Runs on every change, including assignments made by the prompt handlers, which is how
    ''' memoKerusakan gets filled after a prompt pick. The first check looks for an unreplaced line
    ''' in any return. The query then narrows to the current customer, so a serial pending for
    ''' another customer returns no rows and the fields are left unchanged.
    ''' </summary>
    Private Sub txtSNLama_EditValueChanged(sender As Object, e As EventArgs) Handles txtSNLama.EditValueChanged
        If bValidFieldValue("TRETURJUAL2C", "SN='" & SqlText(txtSNLama.Text) & "' AND IFNULL(IMEI_GANTI,'')=''") Then
            sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & SqlText(frmGantiRetur2.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')='' AND C.SN='" & SqlText(txtSNLama.Text) & "'" & vbCrLf
            Dim objDS As New DataSet
            objDS = GetDataSet("TRETURJUAL2C", sSQL)
            If objDS.Tables("TRETURJUAL2C").Rows.Count > 0 Then
                txtNoFaktur.Text = objDS.Tables("TRETURJUAL2C").Rows(0).Item("BUKTI").ToString
                txtKlpRetur.Text = objDS.Tables("TRETURJUAL2C").Rows(0).Item("KLP").ToString
                txtKodeRetur.Text = objDS.Tables("TRETURJUAL2C").Rows(0).Item("KODE").ToString
                txtNamaBarang.Text = objDS.Tables("TRETURJUAL2C").Rows(0).Item("NAMA").ToString

                txtGDRetur.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNLama.Text) & "'", "GD", "").ToString
                memoKerusakan.Text = objDS.Tables("TRETURJUAL2C").Rows(0).Item("KERUSAKAN").ToString

            End If
        Else
            ' The serial is unknown or already replaced, so the return-side details are cleared.
            txtNoFaktur.Text = ""
            txtKlpRetur.Text = ""
            txtKodeRetur.Text = ""
            txtNamaBarang.Text = ""
            txtGDRetur.Text = ""
            memoKerusakan.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' With the field empty, Enter opens the same lookup as the button. With text present, Enter
    ''' jumps straight to the replacement serial and skips the warehouse field. F1 always opens the
    ''' lookup.
    ''' </summary>
    Private Sub txtSNLama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSNLama.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSNLama.Text = "" Then
                sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & SqlText(frmGantiRetur2.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')=''" & vbCrLf
                If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, {"SN"}, {140, 300, 150, 60, 150, 250, 0, 0}, {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSNLama.Text = sValues(0)
                    txtNoFaktur.Text = sValues(2)
                    txtNamaBarang.Text = sValues(1)
                    txtKlpRetur.Text = sValues(6)
                    txtKodeRetur.Text = sValues(7)

                    txtGDRetur.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNLama.Text) & "'", "GD", "").ToString
                End If
            Else
                txtSNPengganti.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & SqlText(frmGantiRetur2.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')=''" & vbCrLf
            If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, {"SN"}, {140, 300, 150, 60, 150, 250, 0, 0}, {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSNLama.Text = sValues(0)
                txtNoFaktur.Text = sValues(2)
                txtNamaBarang.Text = sValues(1)
                txtKlpRetur.Text = sValues(6)
                txtKodeRetur.Text = sValues(7)

                txtGDRetur.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNLama.Text) & "'", "GD", "").ToString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves through the price panel in this order: txtHargaModal, txtHarga, txtHarga2, and
    ''' then save.
    ''' </summary>
    Private Sub txtHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHarga2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Offers only warehouses whose TIPE is '0', '1' or null. Users other than ADMINISTRATOR
    ''' (compared case-insensitively) are restricted further. On a single-branch setup with
    ''' MSYSTEM.MLOGIN_GD = "0", they see only warehouses listed for their UID in MLOGIN_GD, unless
    ''' they have a GD='SG' row. On a multi-branch setup without bAdaToko, they see only warehouses
    ''' of branch sToko.
    ''' </summary>
    Private Sub txtGD2_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtGD2.ButtonClick
        ' The trailing space lets the optional AND clauses be appended directly.
        sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0') IN ('0','1') "
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                    End If
                End If
            Else
                If Not bAdaToko Then
                    sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
                End If
            End If
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.GUDANG, eJTrans.Master, "", "") Then

            txtGD2.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the filtered warehouse lookup when the code is empty or not in MGUDANG.
    ''' Otherwise it moves on to the replacement serial. F1 always opens the lookup.
    ''' </summary>
    Private Sub txtGD2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtGD2.Text = "" Or Not bValidFieldValue("MGUDANG", "KODE='" & SqlText(txtGD2.Text) & "'") Then
                sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0') IN ('0','1') "
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not bMultiCabang Then
                        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                                sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                            End If
                        End If
                    Else
                        If Not bAdaToko Then
                            sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
                        End If
                    End If
                End If

                If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.GUDANG, eJTrans.Master, "", "") Then

                    txtGD2.Text = sValues(0)
                End If
            Else
                txtSNPengganti.Focus()

            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0') IN ('0','1') "
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                        End If
                    End If
                Else
                    If Not bAdaToko Then
                        sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
                    End If
                End If
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.GUDANG, eJTrans.Master, "", "") Then

                txtGD2.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the warehouse name, which is an empty string when the code is not found.
    ''' </summary>
    Private Sub txtGD2_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD2.EditValueChanged
        txtNamaGD2.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD2.Text) & "'", "NAMA", "").ToString

    End Sub

    ''' <summary>
    ''' A recognised replacement serial fills its group, code and warehouse from STATUS_SN and its
    ''' name from MBARANG. Setting txtGD2 also refreshes txtNamaGD2 through txtGD2_EditValueChanged.
    ''' Any exception is ignored, and the fields keep whatever was filled before it.
    ''' </summary>
    Private Sub txtSNPengganti_EditValueChanged(sender As Object, e As EventArgs) Handles txtSNPengganti.EditValueChanged
        Try
            If bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSNPengganti.Text) & "'") Then
                txtKlpGanti.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNPengganti.Text) & "'", "KLP", "").ToString
                txtKodeGanti.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNPengganti.Text) & "'", "KODE", "").ToString
                txtNamaBarang2.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpGanti.Text) & "' AND KODE='" & SqlText(txtKodeGanti.Text) & "'", "NAMA", "")

                txtGD2.Text = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNPengganti.Text) & "'", "GD", "").ToString
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Offers only STATUS_SN rows with MK='M'. Only the SN is taken from the pick, and
    ''' txtSNPengganti_EditValueChanged fills in the rest.
    ''' </summary>
    Private Sub txtSNPengganti_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSNPengganti.ButtonClick
        sSQL = "SELECT SN,BUKTI AS NO_FAKTUR,TGL,NRELASI,KLP,KODE,GD FROM STATUS_SN WHERE MK='M' " & vbCrLf
        If ShowPrompt("Prompt Serial Numbers", sSQL, "KARTUSN", {"Serial Numbers", "No. Faktur", "Tanggal", "Pelanggan/Supplier", " ", " ", " "}, True, {"SN"}, {140, 150, 100, 200, 0, 0, 0}, {True, True, True, True, False, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSNPengganti.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter opens the lookup when the field is empty or the serial is unknown. When the serial is
    ''' known, Enter saves straight away through SimpleButton1.
    ''' </summary>
    Private Sub txtSNPengganti_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSNPengganti.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSNPengganti.Text = "" Or Not bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSNPengganti.Text) & "'") Then
                sSQL = "SELECT SN,BUKTI AS NO_FAKTUR,TGL,NRELASI,KLP,KODE,GD FROM STATUS_SN WHERE MK='M' " & vbCrLf
                If ShowPrompt("Prompt Serial Numbers", sSQL, "KARTUSN", {"Serial Numbers", "No. Faktur", "Tanggal", "Pelanggan/Supplier", " ", " ", " "}, True, {"SN"}, {140, 150, 100, 200, 0, 0, 0}, {True, True, True, True, False, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSNPengganti.Text = sValues(0)
                End If

            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT SN,BUKTI AS NO_FAKTUR,TGL,NRELASI,KLP,KODE,GD FROM STATUS_SN WHERE MK='M' " & vbCrLf
            If ShowPrompt("Prompt Serial Numbers", sSQL, "KARTUSN", {"Serial Numbers", "No. Faktur", "Tanggal", "Pelanggan/Supplier", " ", " ", " "}, True, {"SN"}, {140, 150, 100, 200, 0, 0, 0}, {True, True, True, True, False, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSNPengganti.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on the replacement price saves through the same path as the button.
    ''' </summary>
    Private Sub txtHarga2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga2.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Edit mode rewrites only the prices, then the derived columns. Example: HARGA 1500000,
    ''' HARGA_RETUR 1200000 and a stored TOTAL_SP of 50000 give SELISIH 300000 and TOTAL 350000.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If bEdit Then
            sSQL = "UPDATE TGANTIRETUR2B SET HARGA_MODAL='" & txtHargaModal.Value & "',HARGA_RETUR='" & txtHarga.Value & "',HARGA='" & txtHarga2.Value & "' WHERE RECNUM='" & SqlText(txtRecnum.Text) & "'"
            ExecuteSQL(sSQL)

            ' SELISIH and TOTAL are recomputed from the stored HARGA and HARGA_RETUR, so this must run
            ' after the price update above.
            ExecuteSQL("UPDATE TGANTIRETUR2B SET SELISIH=HARGA-HARGA_RETUR,TOTAL=(HARGA-HARGA_RETUR)+TOTAL_SP WHERE RECNUM='" & SqlText(txtRecnum.Text) & "'")

            txtSNLama.Text = ""
            txtNoFaktur.Text = ""
            txtNamaBarang.Text = ""
            txtKlpRetur.Text = ""
            txtKodeRetur.Text = ""
            txtGDRetur.Text = ""
            txtHarga.Value = 0

            txtGD2.Text = ""
            txtNamaBarang2.Text = ""
            txtKlpGanti.Text = ""
            txtKodeGanti.Text = ""
            txtSNPengganti.Text = ""
            txtHarga2.Value = 0
            txtRecnum.Text = ""

            ' After an edit the panel is hidden and the parent grid is reloaded for the current
            ' document before the form closes.
            PanelControl1.Visible = False

            frmGantiRetur2.RefreshGrid(frmGantiRetur2.txtFaktur.Text, "")
            Me.Close()
        Else
            ' New lines are saved through SimpanData.
            SimpanData()
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order, and each one exits early with focus on the offending field. Reads and
    ''' the ResetFixImeiPengganti call happen before the connection opens. The four writes then
    ''' share one transaction, with bCek collecting their results.
    ''' </summary>
    Private Sub SimpanData()
        Dim TRANS As MySqlTransaction = Nothing
        Try

            ' A returned serial is required.
            If txtSNLama.Text = "" Then
                MsgBox("Imei Retur tidak boleh kosong.", vbInformation, "Pesan")
                txtSNLama.Focus()
                Exit Sub
            End If

            ' The returned serial must exist in STATUS_SN.
            If Not bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSNLama.Text) & "'") Then
                MsgBox("Imei tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSNLama.Focus()
                Exit Sub
            End If

            ' The returned serial must also sit on a return line that has not been replaced.
            ' StatusSN is called with the serial before leaving.
            If Not bValidFieldValue("TRETURJUAL2C", "SN='" & SqlText(txtSNLama.Text) & "' AND IFNULL(IMEI_GANTI,'')=''") Then
                MsgBox("Hanya Imei Retur saja yang bisa diganti.", MsgBoxStyle.Exclamation)
                txtSNLama.Focus()
                StatusSN(txtSNLama.Text, "", False)
                Exit Sub
            End If

            ' Confirms that the return document in txtNoFaktur, for this serial, belongs to the
            ' customer on frmGantiRetur2. When no row matches, this check passes.
            sSQL = "SELECT A.PELANGGAN FROM TRETURJUAL2A A" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND C.SN='" & SqlText(txtSNLama.Text) & "'" & vbCrLf
            Dim objDS As New DataSet
            objDS = GetDataSet("TRETURJUAL2C", sSQL)
            If objDS.Tables("TRETURJUAL2C").Rows.Count > 0 Then
                If objDS.Tables("TRETURJUAL2C").Rows(0).Item("PELANGGAN").ToString <> frmGantiRetur2.txtPelanggan.Text Then
                    MsgBox("Imei Retur bukan dari Pelanggan " & frmGantiRetur2.txtNamaPelanggan.Text & ".", vbInformation, "Pesan")
                    txtSNLama.Focus()
                    Exit Sub
                End If
            End If


            ' A replacement serial is required.
            If txtSNPengganti.Text = "" Then
                MsgBox("IMEI Ganti tidak boleh kosong.", vbInformation, "Pesan")
                txtSNPengganti.Focus()
                Exit Sub
            End If

            ' The replacement must exist and must not have MK='K'. This save sets MK='K' on a
            ' replacement, so a serial already handed out as a replacement is rejected here.
            If bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSNPengganti.Text) & "'") Then
                If GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNPengganti.Text) & "'", "MK", "").ToString = "K" Then
                    StatusSN(txtSNPengganti.Text, "", False)
                    txtSNPengganti.Focus()
                    Exit Sub
                End If
            Else
                MsgBox("Imei tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSNPengganti.Focus()
                Exit Sub
            End If

            ' When the same serial is given back, this block is skipped. Otherwise
            ' ResetFixImeiPengganti runs first, and its updates are made outside the transaction
            ' below. Then a replacement whose JFORM is '4A' is rejected.
            If txtSNLama.Text <> txtSNPengganti.Text Then
                'ini untuk menghilangkan IMEI Pengganti jika tidak cocok
                ResetFixImeiPengganti()
                If GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNPengganti.Text) & "'", "JFORM", "").ToString = "4A" Then
                    'baru dicek karna beda jenis proses dan itu belum terjadi
                    StatusSN(txtSNPengganti.Text, "", False)
                    txtSNPengganti.Focus()
                    Exit Sub
                End If
            End If


            ' Two-step save. If the panel is hidden and the item names differ (case-insensitive),
            ' the first press only shows the panel and stops. Once the panel is visible, each zero
            ' price needs a Yes to continue. If the names match, for example "NOKIA 3310" and
            ' "nokia 3310", the save goes straight through with the current prices.
            If PanelControl1.Visible = False Then
                'kolom retur - ganti tak sama, previeew perhitungan
                If txtNamaBarang.Text.ToUpper <> txtNamaBarang2.Text.ToUpper Then
                    PanelControl1.Visible = True
                    txtHargaModal.Focus()
                    Exit Sub
                End If
            Else
                'kolom retur - ganti tak sama, previeew perhitungan
                If txtHargaModal.Value = 0 Then
                    If MsgBox("Apakah Harga Modal Imei Retur sengaja ingin dibuat tanpa ada Harga (Harga Nol)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.No Then
                        txtHargaModal.Focus()
                        Exit Sub
                    End If
                End If

                If txtHarga.Value = 0 Then
                    If MsgBox("Apakah Harga Jual Lama Imei Retur sengaja ingin dibuat tanpa ada Harga (Harga Nol)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.No Then
                        txtHarga.Focus()
                        Exit Sub
                    End If
                End If

                If txtHarga2.Value = 0 Then
                    If MsgBox("Apakah Harga Jual Ganti sengaja ingin dibuat tanpa ada Harga (Harga Nol)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.No Then
                        txtHarga2.Focus()
                        Exit Sub
                    End If
                End If

            End If

            ' INPOS values are read before the connection opens. When the serials are the same,
            ' both sides reuse one lookup.
            Dim INPOS_RETUR As String = GetINPOS(txtSNLama.Text)
            Dim INPOS_GANTI As String = ""
            If txtSNLama.Text = txtSNPengganti.Text Then
                INPOS_GANTI = INPOS_RETUR
            Else
                INPOS_GANTI = GetINPOS(txtSNPengganti.Text)
            End If

            ' CON is the module-level connection field, not a local. The transaction is begun on
            ' it here.
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            TRANS = CON.BeginTransaction()
            Dim bCek As Boolean = True 'untuk pengecekan dalam trsansaksi apakah ada jika ada kesalahan insert / update database
            'di awal diberikan TRUE. Jika bernilai FALSE maka akan terjadi rollback
            Dim sStatus As String = ""
            Dim sStatusKartu As String = ""

            ' For a line with KIRIM_SUPPLIER = 'N', MK_RETUR is recorded as 'M', and STATUS_SN
            ' gets MK='M', or MK='K' when its JFORM is C, A, L or E. Example: 'N' with JFORM 'L'
            ' gives STATUS_SN MK='K' and MK_RETUR 'M'. Otherwise sStatus stays empty, so STATUS_SN
            ' keeps its MK and MK_RETUR copies it.
            If GetFieldValue("TRETURJUAL2C", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND SN='" & SqlText(txtSNLama.Text) & "'", "KIRIM_SUPPLIER", "").ToString = "N" Then
                ' The trailing comma lets sStatus sit directly after SET in the STATUS_SN update.
                sStatus = "MK='M',"
                sStatusKartu = "M"
                Dim sJForm As String = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNLama.Text) & "'", "JFORM", "").ToString
                Select Case sJForm
                    Case "C", "A", "L", "E"
                        sStatus = "MK='K',"
                End Select
            Else
                sStatusKartu = GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNLama.Text) & "'", "MK", "").ToString 'barang kembali M atau K  di database
            End If

            'TGANTIRETUR2 ada TGANTIRETURB2,C2,D2
            sSQL = "INSERT INTO TGANTIRETUR2B(NO_FAKTUR,SN_RETUR,KLP_RETUR,KODE_RETUR,GD_RETUR,INPOS_RETUR,NAMA_RETUR,HARGA_RETUR,SN,KLP,KODE,INPOS,NAMA,HARGA,GD,KERUSAKAN,NO_RETUR,MK_RETUR,SELISIH,TOTAL,HARGA_MODAL) VALUES (" & vbCrLf

            ' SELISIH and TOTAL are both stored as replacement price minus return price. Example:
            ' 1500000 − 1200000 gives 300000 in both columns. The edit path later adds TOTAL_SP to
            ' TOTAL.
            sSQL = sSQL & "'" & SqlText(frmGantiRetur2.txtFaktur.Text) & "','" & SqlText(txtSNLama.Text) & "','" & SqlText(txtKlpRetur.Text) & "','" & SqlText(txtKodeRetur.Text) & "','" & SqlText(txtGDRetur.Text) & "','" & SqlText(INPOS_RETUR) & "','" & SqlText(txtNamaBarang.Text) & "','" & txtHarga.Value & "',"
            sSQL = sSQL & "'" & SqlText(txtSNPengganti.Text) & "','" & SqlText(txtKlpGanti.Text) & "','" & SqlText(txtKodeGanti.Text) & "','" & SqlText(INPOS_GANTI) & "','" & SqlText(txtNamaBarang2.Text) & "','" & txtHarga2.Value & "','" & SqlText(txtGD2.Text) & "','" & SqlText(memoKerusakan.Text) & "','" & SqlText(txtNoFaktur.Text) & "','" & SqlText(sStatusKartu) & "'," & txtHarga2.Value - txtHarga.Value & "," & txtHarga2.Value - txtHarga.Value & ",'" & txtHargaModal.Value & "')"

            ' A failed statement only clears bCek, and the remaining statements still run. The
            ' decision to commit or roll back comes at the end.
            If Not bExecuteSQL(sSQL, True, False) Then
                bCek = False
            End If


            'kebutuhan pemeriksaan laporan GantiRetur2D
            sSQL = "UPDATE TRETURJUAL2C SET BUKTI_GANTI='" & SqlText(frmGantiRetur2.txtFaktur.Text) & "',IMEI_GANTI='" & SqlText(txtSNPengganti.Text) & "',HARGA_GANTI='" & txtHarga2.Value & "',KLP_GANTI='" & SqlText(txtKlpGanti.Text) & "',KODE_GANTI='" & SqlText(txtKodeGanti.Text) & "',NAMA_GANTI='" & SqlText(txtNamaBarang2.Text) & "',TGL_GANTI='" & (frmGantiRetur2.dtTgl.DateTime.ToString("yyyy/MM/dd")) & "',REF_GANTI='" & SqlText(frmGantiRetur2.txtRef.Text) & "'" &
                   " WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND SN='" & SqlText(txtSNLama.Text) & "'"

            ' Setting IMEI_GANTI marks the return line as replaced. That removes it from the
            ' returned-serial lookups and makes the check in SimpanData reject it next time.
            ' TGL_GANTI stores the date only.
            If Not bExecuteSQL(sSQL, True, False) Then
                bCek = False
            End If


            ' The returned serial is written with JFORM 'L1' and the return warehouse. Its HARGA
            ' is set to the replacement price txtHarga2.
            sSQL = "UPDATE STATUS_SN SET " & sStatus & "INPOS='" & SqlText(INPOS_RETUR) & "',JFORM='L1',NFORM='" & "Ganti Retur 2 (Imei Retur)" & "',BUKTI='" & SqlText(frmGantiRetur2.txtFaktur.Text) & "',REF='" & SqlText(frmGantiRetur2.txtRef.Text) & "'," &
                    "TGL='" & (frmGantiRetur2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss")) & "',RELASI='" & SqlText(frmGantiRetur2.txtPelanggan.Text) & "',NRELASI='" & SqlText(frmGantiRetur2.txtNamaPelanggan.Text) & "',GD='" & SqlText(txtGDRetur.Text) & "',NGD='" & SqlText(GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGDRetur.Text) & "'", "NAMA", "").ToString) & "'," &
                    "GD2='',NGD2='',HARGA=" & txtHarga2.Value & ",KET='" & SqlText(frmGantiRetur2.txtKet.Text) & "',KERUSAKAN='" & SqlText(memoKerusakan.Text) & "' " &
                    "WHERE SN='" & SqlText(txtSNLama.Text) & "'"

            If Not bExecuteSQL(sSQL, True, False) Then
                bCek = False
            End If


            ' The replacement always goes out with MK='K' and JFORM 'L2'. When both serials are
            ' the same, this update hits the same row after the one above, so its values win. This
            ' order must be kept.
            sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & SqlText(INPOS_GANTI) & "',JFORM='L2',NFORM='" & "Ganti Retur 2 (Imei Ganti)" & "',BUKTI='" & SqlText(frmGantiRetur2.txtFaktur.Text) & "',REF='" & SqlText(frmGantiRetur2.txtRef.Text) & "'," &
                    "TGL='" & (frmGantiRetur2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss")) & "',RELASI='" & SqlText(frmGantiRetur2.txtPelanggan.Text) & "',NRELASI='" & SqlText(frmGantiRetur2.txtNamaPelanggan.Text) & "',GD='" & SqlText(txtGD2.Text) & "',NGD='" & SqlText(GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD2.Text) & "'", "NAMA", "").ToString) & "'," &
                    "GD2='',NGD2='',HARGA=" & txtHarga2.Value & ",KET='" & SqlText(frmGantiRetur2.txtKet.Text) & "' " &
                    "WHERE SN='" & SqlText(txtSNPengganti.Text) & "'"

            If Not bExecuteSQL(sSQL, True, False) Then
                bCek = False
            End If

            ' Commit only if all four statements succeeded. The inputs are then cleared, and the
            ' form stays open for the next line, unlike the edit path.
            If bCek = True Then
                TRANS.Commit()

                txtSNLama.Text = ""
                txtNoFaktur.Text = ""
                txtNamaBarang.Text = ""
                txtKlpRetur.Text = ""
                txtKodeRetur.Text = ""
                txtGDRetur.Text = ""
                txtHarga.Value = 0

                txtGD2.Text = ""
                txtNamaBarang2.Text = ""
                txtKlpGanti.Text = ""
                txtKodeGanti.Text = ""
                txtSNPengganti.Text = ""
                txtHarga2.Value = 0
                txtHargaModal.Value = 0

                txtSNLama.Focus()
            Else
                ' On rollback the inputs are kept, so the user can correct them and retry.
                TRANS.Rollback()
            End If

            ' The panel is hidden and the parent grid is refreshed after both commit and rollback.
            CON.Close()
            PanelControl1.Visible = False
            frmGantiRetur2.RefreshGrid(frmGantiRetur2.txtFaktur.Text, "")

        Catch ex As Exception
            ' TRANS is still Nothing if the exception came before BeginTransaction.
            BatalkanTransaksi(TRANS, CON)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub

    Private Sub txtHarga2_EditValueChanged(sender As Object, e As EventArgs) Handles txtHarga2.EditValueChanged
    End Sub

    Private Sub txtHarga_EditValueChanged(sender As Object, e As EventArgs) Handles txtHarga.EditValueChanged
    End Sub

    ''' <summary>
    ''' Shows the return warehouse name, which is empty when the code is not found.
    ''' </summary>
    Private Sub txtGDRetur_EditValueChanged(sender As Object, e As EventArgs) Handles txtGDRetur.EditValueChanged
        txtNamaGDRetur.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGDRetur.Text) & "'", "NAMA", "").ToString

    End Sub

    ''' <summary>
    ''' Looks for the replacement serial's own unreplaced return line, taking the lowest INPOS. If
    ''' TPOTONGNOTA2B or TGANTIUANGB has a row for that serial with a greater INPOS (compared as
    ''' quoted text), that return line is marked as replaced by that document. The serial itself
    ''' goes into IMEI_GANTI, NILAI_RETUR goes into HARGA_GANTI, and the item fields are cleared.
    ''' When both tables match, the TGANTIUANGB update runs second and its values remain. Exceptions
    ''' are ignored.
    ''' </summary>
    Private Sub ResetFixImeiPengganti()
        Try
            sSQL = "SELECT NO_FAKTUR,INPOS FROM TRETURJUAL2C WHERE SN='" & SqlText(txtSNPengganti.Text) & "' AND IFNULL(IMEI_GANTI,'')='' ORDER BY INPOS LIMIT 1"
            Dim objDS As New DataSet
            objDS = GetDataSet("TRETURJUAL2C", sSQL)

            If objDS.Tables("TRETURJUAL2C").Rows.Count > 0 Then
                Dim sINPOSTRETURJUAL2C As String = objDS.Tables("TRETURJUAL2C").Rows(0).Item("INPOS").ToString
                Dim sNO_FAKTUR As String = objDS.Tables("TRETURJUAL2C").Rows(0).Item("NO_FAKTUR").ToString

                If bValidFieldValue("TPOTONGNOTA2B", "SN='" & SqlText(txtSNPengganti.Text) & "' AND INPOS>'" & SqlText(sINPOSTRETURJUAL2C) & "'") Then
                    sSQL = "UPDATE TRETURJUAL2C SET BUKTI_GANTI='" & SqlText(GetFieldValue("TPOTONGNOTA2B", "SN='" & SqlText(txtSNPengganti.Text) & "' AND INPOS>'" & SqlText(sINPOSTRETURJUAL2C) & "'", "NO_FAKTUR", "").ToString) & "',IMEI_GANTI='" & SqlText(txtSNPengganti.Text) & "',HARGA_GANTI='" & SqlText(GetFieldValue("TPOTONGNOTA2B", "SN='" & SqlText(txtSNPengganti.Text) & "' AND INPOS>'" & SqlText(sINPOSTRETURJUAL2C) & "'", "NILAI_RETUR", "").ToString) & "',KLP_GANTI='',KODE_GANTI='',NAMA_GANTI=''" &
                   " WHERE NO_FAKTUR='" & SqlText(sNO_FAKTUR) & "' AND SN='" & SqlText(txtSNPengganti.Text) & "' AND INPOS='" & SqlText(sINPOSTRETURJUAL2C) & "'"
                    ' ExecuteSQL runs outside SimpanData's transaction, so this change stays even
                    ' if the save later stops or rolls back.
                    ExecuteSQL(sSQL)
                End If

                If bValidFieldValue("TGANTIUANGB", "SN='" & SqlText(txtSNPengganti.Text) & "' AND INPOS>'" & SqlText(sINPOSTRETURJUAL2C) & "'") Then
                    sSQL = "UPDATE TRETURJUAL2C SET BUKTI_GANTI='" & SqlText(GetFieldValue("TGANTIUANGB", "SN='" & SqlText(txtSNPengganti.Text) & "' AND INPOS>'" & SqlText(sINPOSTRETURJUAL2C) & "'", "NO_FAKTUR", "").ToString) & "',IMEI_GANTI='" & SqlText(txtSNPengganti.Text) & "',HARGA_GANTI='" & SqlText(GetFieldValue("TGANTIUANGB", "SN='" & SqlText(txtSNPengganti.Text) & "' AND INPOS>'" & SqlText(sINPOSTRETURJUAL2C) & "'", "NILAI_RETUR", "").ToString) & "',KLP_GANTI='',KODE_GANTI='',NAMA_GANTI=''" &
                   " WHERE NO_FAKTUR='" & SqlText(sNO_FAKTUR) & "' AND SN='" & SqlText(txtSNPengganti.Text) & "' AND INPOS='" & SqlText(sINPOSTRETURJUAL2C) & "'"
                    ExecuteSQL(sSQL)
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enter on the cost price moves to the old selling price.
    ''' </summary>
    Private Sub txtHargaModal_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHargaModal.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtHarga.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opening the panel by hand means the next save skips the name comparison and goes straight to
    ''' the zero-price questions.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        PanelControl1.Visible = True
        txtHargaModal.Focus()

    End Sub

End Class
