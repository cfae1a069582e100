' Handles one scanned serial number. cmdOK_Click checks the txtSerial text against database tables
' and then hands it to the input routine chosen by sn_Form. txtSerial_KeyDown turns Enter into
' that click, except for TRETURBELIC and TRETURBELI2C. For those two kinds in bCtrl_F4 mode the
' click does the work itself: it fills snKLP, snKode and snGD from STATUS_SN and inserts the
' serial into IMEITEMP under this computer's RANDOM_ID. Any early exit skips clearing MemoEdit5
' and the final beep, and most of them select the serial text for re-entry.
Imports BELREVEX.CELLULAR

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks run in a fixed order, and each can stop the entry: non-empty text, length, the
    ''' hand-over state of the TTRANSFERGUDANGA note named by STATUS_SN.BUKTI, a duplicate on this
    ''' document, the SERVICE flag, and then the per-kind checks inside the dispatch.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        Dim sFld As String

        ' An empty serial exits silently, with no sound or message.
        If txtSerial.Text = "" Then Exit Sub
        ' The serial as it goes into the SQL text, its quotes doubled.
        Dim sSerialSQL As String = txtSerial.Text.Replace("'", "''")

        ' Names the column that holds the document number in the table chosen by sn_Form; it is
        ' used only by the duplicate check below.
        sFld = "NO_FAKTUR"
        Select Case sn_Form
            Case sForm.TTRANSFERGUDANGC, sForm.TREFUNDBELIC, sForm.TREFUNDJUALC
                sFld = "NO_NOTA"
        End Select

        ' Five characters or fewer are refused, so at least six are needed: "12345" is rejected
        ' and "123456" passes.
        If txtSerial.Text.Length <= 5 Then
            MsgBox("Jumlah Digit SN tidak boleh dibawah 5 digit...", MsgBoxStyle.Information)
            txtSerial.Focus()
            txtSerial.SelectionStart = 0
            txtSerial.SelectionLength = txtSerial.Text.Length
            Exit Sub
        End If

        ' Applies only when MSYSTEM.TRANSFER_GUDANG_SERAH_TERIMA is 0. If the serial's
        ' STATUS_SN.BUKTI names a TTRANSFERGUDANGA NO_NOTA whose USER_TERIMA is still empty, the
        ' entry stops with a warning; a BUKTI that is not such a note skips the test.
        If GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString = 0 Then
            Dim sNoNota As String = GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "BUKTI", "").ToString
            If bValidFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & sNoNota & "'") Then
                If GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & sNoNota & "'", "USER_TERIMA", "").ToString = "" Then
                    MsgBox("IMEI belum diterima oleh user yang dituju dari Transfer Gudang dengan No Nota : " & sNoNota & ".", MsgBoxStyle.Exclamation, "Perhatian")
                    Exit Sub
                End If
            End If
        End If

        ' TBELIC and TRETURJUALC skip this check. For every other kind the enum member's name is
        ' used as the table name, so sn_Form values must match table names. A row with this
        ' document number and serial already in that table rejects the scan with Error.wav and
        ' StatusSN(..., False).
        Select Case sn_Form
            Case sForm.TBELIC, sForm.TRETURJUALC
            Case Else
                If bValidFieldValue(sn_Form.ToString, sFld & "='" & txtNoFaktur.Text.Replace("'", "''") & "' AND SN='" & sSerialSQL & "'") Then
                    fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                    StatusSN(txtSerial.Text, "", False)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
        End Select

        ' A serial whose STATUS_SN.SERVICE is Y, in either case, is refused for every form kind.
        If GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "SERVICE", "").ToString.ToUpper = "Y" Then
            fPlaySound(Application.StartupPath & "\Sound\Error.wav")
            StatusSN(txtSerial.Text, "", False)
            txtSerial.Focus()
            txtSerial.SelectionStart = 0
            txtSerial.SelectionLength = txtSerial.Text.Length
            Exit Sub
        End If

        ' Dispatches to the per-kind input routine. TRETURBELIC and TRETURBELI2C handle bCtrl_F4
        ' mode inline and call their routines otherwise.
        Select Case sn_Form
            Case sForm.TPERSEDIAANAWALC
                InputSNPersediaanAwal()
            Case sForm.TBELIC
                InputSNBeli()
            Case sForm.TTRANSFERGUDANGC
                InputSNTransferGudang()
            Case sForm.TRETURJUALC
                InputSNReturJual()
            Case sForm.TADJUSTMENTSTOCKC
                InputSNAdjustment()
            Case sForm.TREFUNDBELIC
                InputSNRefundBeli2()
            Case sForm.TJUALC
                InputSNJual()
            Case sForm.TRETURBELIC
                ' In bCtrl_F4 mode the serial is staged in IMEITEMP here instead of going through
                ' InputSNReturBeli.
                If bCtrl_F4 = True Then
                    ' Rejects a serial that this computer's RANDOM_ID has already staged for the
                    ' same document.
                    If bValidFieldValue("IMEITEMP", "RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & txtNoFaktur.Text & "' AND SN='" & sSerialSQL & "'") Then
                        MsgBox("Duplikat IMEI", MsgBoxStyle.Exclamation)
                        txtSerial.Focus()
                        txtSerial.SelectionStart = 0
                        txtSerial.SelectionLength = txtSerial.Text.Length
                        Exit Sub
                    Else
                        ' The serial must exist in STATUS_SN with MK equal to M. A missing serial
                        ' gets a message box, and any other MK value gets StatusSN; both play
                        ' Error.wav.
                        If bValidFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'") Then
                            If GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "MK", "").ToString = "M" Then
                                ' The supplier test applies only when the serial appears in
                                ' TBELIC. It then needs a TBELIA, TBELIB and TBELIC join row for
                                ' this serial whose SUPP equals frmReturPembelian.txtSupp; a
                                ' serial never found in TBELIC passes without the test.
                                If bValidFieldValue("TBELIC", "SN='" & sSerialSQL & "'") Then
                                    sSQL = "select * from(" & vbCrLf
                                    sSQL &= "select c.SN,A.SUPP from TBELIA A INNER JOIN TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where c.SN='" & sSerialSQL & "'"
                                    sSQL &= ") T1 where T1.SUPP='" & frmReturPembelian.txtSupp.Text.Replace("'", "''") & "'" & vbCrLf
                                    Dim dsCekSN As New DataSet
                                    dsCekSN = GetDataSet("SUPPLIER", sSQL)
                                    If dsCekSN.Tables("SUPPLIER").Rows.Count <= 0 Then
                                        fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                                        MsgBox("Serial Number bukan dari Supplier " & frmReturPembelian.txtNamaSupp.Text, MsgBoxStyle.Exclamation)
                                        txtSerial.Focus()
                                        txtSerial.SelectionStart = 0
                                        txtSerial.SelectionLength = txtSerial.Text.Length
                                        Exit Sub
                                    End If
                                End If
                            Else
                                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                                StatusSN(txtSerial.Text, "", False)
                                txtSerial.Focus()
                                txtSerial.SelectionStart = 0
                                txtSerial.SelectionLength = txtSerial.Text.Length
                                Exit Sub
                            End If
                        Else
                            fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                            MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Exit Sub
                        End If
                    End If

                    ' These shared values feed the IMEITEMP insert below and the single-line
                    ' UpdateGrid methods such as UpdateGridReturBeli, which read snKLP and snKode.
                    snKLP = GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "KLP", "").ToString
                    snKode = GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "KODE", "").ToString
                    snGD = GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "GD", "").ToString

                    ' Warehouse access check, skipped for a user named ADMINISTRATOR in any case.
                    ' Without bMultiCabang and with MSYSTEM.MLOGIN_GD 0, the serial's GD must be
                    ' listed in MLOGIN_GD for this user. Without bMultiCabang otherwise, GD only
                    ' has to exist in MGUDANG. With bMultiCabang, GD must exist in MGUDANG and,
                    ' unless bAdaToko is set, belong to CABANG sToko.
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bMultiCabang Then
                            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                                If Not bValidFieldValue("MLOGIN_GD", "GD='" & snGD & "' AND UID='" & sUserName & "'") Then
                                    MsgBox("Gudang '" & snGD & "' tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                    StatusSN(txtSerial.Text, "", False)
                                    txtSerial.Focus()
                                    txtSerial.SelectionStart = 0
                                    txtSerial.SelectionLength = txtSerial.Text.Length
                                    Exit Sub
                                End If
                            Else
                                If Not bValidFieldValue("MGUDANG", "KODE='" & snGD & "'") Then
                                    MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                    StatusSN(txtSerial.Text, "", False)
                                    txtSerial.Focus()
                                    txtSerial.SelectionStart = 0
                                    txtSerial.SelectionLength = txtSerial.Text.Length
                                    Exit Sub
                                End If
                            End If
                        Else
                            If Not bValidFieldValue("MGUDANG", "KODE='" & snGD & "' " & CStr(IIf(bAdaToko, "", "AND CABANG='" & sToko & "'"))) Then
                                MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                StatusSN(txtSerial.Text, "", False)
                                txtSerial.Focus()
                                txtSerial.SelectionStart = 0
                                txtSerial.SelectionLength = txtSerial.Text.Length
                                Exit Sub
                            End If
                        End If
                    End If

                    ' If an IMEITEMP row already holds this serial and the RANDOM_ID returned for
                    ' it is registered in MKOMPUTER, the entry is refused with that row's KOMPUTER
                    ' and USER_ID in the message. A RANDOM_ID with no MKOMPUTER row does not block
                    ' the entry.
                    If bValidFieldValue("IMEITEMP", "SN='" & sSerialSQL & "'") Then
                        Dim sRandomID As String = GetFieldValue("IMEITEMP", "SN='" & sSerialSQL & "'", "RANDOM_ID", "").ToString
                        If bValidFieldValue("MKOMPUTER", "RANDOM_ID='" & sRandomID & "'") Then
                            MsgBox("IMEI sudah diinput di komputer lain." & vbCrLf & _
                               "Komputer : '" & GetFieldValue("MKOMPUTER", "RANDOM_ID='" & sRandomID & "'", "KOMPUTER", "") & "'" & vbCrLf & _
                               "User     : '" & GetFieldValue("MKOMPUTER", "RANDOM_ID='" & sRandomID & "'", "USER_ID", "") & "' ", MsgBoxStyle.Exclamation)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Exit Sub
                        End If
                    End If

                    ' Stages the serial with RECNUM_BARANG 0 and HPP_SN 0, the current time as
                    ' yyyy/MM/dd HH:mm:ss, this computer's RANDOM_ID, and the MemoEdit5 text as
                    ' KERUSAKAN. RefreshGrid(False) then reloads the grid, and txtSerial is
                    ' cleared for the next scan.
                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID,KERUSAKAN) " & vbCrLf
                    sSQL = sSQL & "VALUES (0,'" & txtNoFaktur.Text & "','" & snKLP & "','" & snKode & "','" & sSerialSQL & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & GetINPOS(txtSerial.Text) & "',0,'" & snGD & "','" & RANDOM_ID & "','" & MemoEdit5.Text.Replace("'", "''") & "') " & vbCrLf
                    Call ExecuteSQL(sSQL)
                    RefreshGrid(False)
                    txtSerial.Text = ""
                    txtSerial.Focus()

                Else
                    InputSNReturBeli()
                End If
            Case sForm.TREFUNDJUALC
                InputSNRefundJual()
            Case sForm.TTUKARTAMBAHC
                ' Masuk goes to InputSNTukarTambahMasuk, and any other eTukarTambah value goes to
                ' InputSNTukarTambahKeluar.
                If eTukarTambah = enumTukarTambah.Masuk Then
                    InputSNTukarTambahMasuk()
                Else
                    InputSNTukarTambahKeluar()
                End If
            Case sForm.TTERIMARETURC
                ' With chkBedaBarang checked, a prompt over active TRACKING=1 MBARANG items fills
                ' the replacement fields. sValues follows the query's column order, so index 0 is
                ' NAMA, 6 is KODE and 7 is KLP. If the prompt returns False the fields keep their
                ' previous values, and InputSNTerimaRetur runs either way.
                If chkBedaBarang.Checked Then
                    sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1 AND A.TRACKING='1') TBA "
                    If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, _
                                False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0}, _
                                New Boolean() {True, False, True, False, True, True, False, False, False}, True) Then

                        txtKlpGanti.Text = sValues(7)
                        txtKodeGanti.Text = sValues(6)
                        txtNamaGanti.Text = sValues(0)
                    End If

                Else
                    ' Unchecked clears the replacement fields, so no earlier choice carries into
                    ' InputSNTerimaRetur.
                    txtKlpGanti.Text = ""
                    txtKodeGanti.Text = ""
                    txtNamaGanti.Text = ""
                End If
                InputSNTerimaRetur()
            Case sForm.TGANTIRETURC
                InputSNGantiRetur()
            Case sForm.TRETURBELI2C
                ' Uses the same staging as the TRETURBELIC branch above, except that the supplier
                ' test reads frmReturPembelian2.
                If bCtrl_F4 = True Then
                    If bValidFieldValue("IMEITEMP", "RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & txtNoFaktur.Text & "' AND SN='" & sSerialSQL & "'") Then
                        MsgBox("Duplikat IMEI", MsgBoxStyle.Exclamation)
                        txtSerial.Focus()
                        txtSerial.SelectionStart = 0
                        txtSerial.SelectionLength = txtSerial.Text.Length
                        Exit Sub
                    Else
                        If bValidFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'") Then
                            If GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "MK", "").ToString = "M" Then
                                If bValidFieldValue("TBELIC", "SN='" & sSerialSQL & "'") Then
                                    sSQL = "select * from(" & vbCrLf
                                    sSQL &= "select c.SN,A.SUPP from TBELIA A INNER JOIN TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where c.SN='" & sSerialSQL & "'"
                                    sSQL &= ") T1 where T1.SUPP='" & frmReturPembelian2.txtSupp.Text.Replace("'", "''") & "'" & vbCrLf
                                    Dim dsCekSN As New DataSet
                                    dsCekSN = GetDataSet("SUPPLIER", sSQL)
                                    If dsCekSN.Tables("SUPPLIER").Rows.Count <= 0 Then
                                        fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                                        MsgBox("Serial Number bukan dari Supplier " & frmReturPembelian2.txtNamaSupp.Text, MsgBoxStyle.Exclamation)
                                        txtSerial.Focus()
                                        txtSerial.SelectionStart = 0
                                        txtSerial.SelectionLength = txtSerial.Text.Length
                                        Exit Sub
                                    End If
                                End If
                            Else
                                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                                StatusSN(txtSerial.Text, "", False)
                                txtSerial.Focus()
                                txtSerial.SelectionStart = 0
                                txtSerial.SelectionLength = txtSerial.Text.Length
                                Exit Sub
                            End If
                        Else
                            fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                            MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Exit Sub
                        End If
                    End If


                    ' KLP, KODE and GD for the staged row come from STATUS_SN, as in the
                    ' TRETURBELIC branch.
                    snKLP = GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "KLP", "").ToString
                    snKode = GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "KODE", "").ToString
                    snGD = GetFieldValue("STATUS_SN", "SN='" & sSerialSQL & "'", "GD", "").ToString

                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bMultiCabang Then
                            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                                If Not bValidFieldValue("MLOGIN_GD", "GD='" & snGD & "' AND UID='" & sUserName & "'") Then
                                    MsgBox("Gudang '" & snGD & "' tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                    StatusSN(txtSerial.Text, "", False)
                                    txtSerial.Focus()
                                    txtSerial.SelectionStart = 0
                                    txtSerial.SelectionLength = txtSerial.Text.Length
                                    Exit Sub
                                End If
                            Else
                                If Not bValidFieldValue("MGUDANG", "KODE='" & snGD & "'") Then
                                    MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                    StatusSN(txtSerial.Text, "", False)
                                    txtSerial.Focus()
                                    txtSerial.SelectionStart = 0
                                    txtSerial.SelectionLength = txtSerial.Text.Length
                                    Exit Sub
                                End If
                            End If
                        Else
                            If Not bValidFieldValue("MGUDANG", "KODE='" & snGD & "' " & CStr(IIf(bAdaToko, "", "AND CABANG='" & sToko & "'"))) Then
                                MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                StatusSN(txtSerial.Text, "", False)
                                txtSerial.Focus()
                                txtSerial.SelectionStart = 0
                                txtSerial.SelectionLength = txtSerial.Text.Length
                                Exit Sub
                            End If
                        End If
                    End If

                    If bValidFieldValue("IMEITEMP", "SN='" & sSerialSQL & "'") Then
                        Dim sRandomID As String = GetFieldValue("IMEITEMP", "SN='" & sSerialSQL & "'", "RANDOM_ID", "").ToString
                        If bValidFieldValue("MKOMPUTER", "RANDOM_ID='" & sRandomID & "'") Then
                            MsgBox("IMEI sudah diinput di komputer lain." & vbCrLf & _
                               "Komputer : '" & GetFieldValue("MKOMPUTER", "RANDOM_ID='" & sRandomID & "'", "KOMPUTER", "") & "'" & vbCrLf & _
                               "User     : '" & GetFieldValue("MKOMPUTER", "RANDOM_ID='" & sRandomID & "'", "USER_ID", "") & "' ", MsgBoxStyle.Exclamation)
                            txtSerial.Focus()
                            txtSerial.SelectionStart = 0
                            txtSerial.SelectionLength = txtSerial.Text.Length
                            Exit Sub
                        End If
                    End If

                    sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID,KERUSAKAN) " & vbCrLf
                    sSQL = sSQL & "VALUES (0,'" & txtNoFaktur.Text & "','" & snKLP & "','" & snKode & "','" & sSerialSQL & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & GetINPOS(txtSerial.Text) & "',0,'" & snGD & "','" & RANDOM_ID & "','" & MemoEdit5.Text.Replace("'", "''") & "') " & vbCrLf
                    Call ExecuteSQL(sSQL)
                    RefreshGrid(False)
                    txtSerial.Text = ""
                    txtSerial.Focus()
                Else
                    InputSNReturBeli2()
                End If
            Case sForm.TRETURJUAL2C
                InputSNReturJual2()
        End Select

        ' Reached only when no check exited early. It clears the KERUSAKAN text so it is not
        ' reused for the next serial, then beeps.
        MemoEdit5.Text = ""
        Beep()

    End Sub

    ''' <summary>
    ''' Enter on TRETURBELIC or TRETURBELI2C moves focus to MemoEdit5 instead of submitting, so a
    ''' KERUSAKAN text can be typed first; the IMEITEMP insert reads MemoEdit5. On every other kind
    ''' Enter clicks cmdOK.
    ''' </summary>
    Private Sub txtSerial_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSerial.KeyDown
        If e.KeyCode = Keys.Enter Then
            Select Case sn_Form
                Case sForm.TRETURBELIC, sForm.TRETURBELI2C
                    MemoEdit5.Focus()
                Case Else
                    cmdOK.PerformClick()
            End Select
        End If
    End Sub

End Class
