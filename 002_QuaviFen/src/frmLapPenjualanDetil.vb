' Builds a detailed sales report from the choices made on this form. The run button turns the
' ranges and codes into one SQL filter over QRY_FJUALDETIL, calls sp_createSNJUAL once for each
' matching invoice, empties and refills LPENJUALAN with the filtered rows, and opens the
' LPenjualanDetil.repx layout. Each code box has a lookup prompt opened by its button or by F1, a
' handler that shows the matching name, and an Enter handler that moves focus to the next field in
' a fixed order ending at the run button. Several filters compare against the looked-up names
' rather than the typed codes. MSYSTEM settings and the MLOGIN tables narrow the customers and GD
' values that every user except ADMINISTRATOR can see.
Imports DevExpress.XtraReports.UI
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports MySql.Data.MySqlClient

''' <summary>
''' Filter values live in the form's controls. The shared sSQL variable is reused by many handlers,
''' so each one reassigns it from scratch before appending to it.
''' </summary>
Public Class frmLapPenjualanDetil
    ''' <summary>
    ''' Creates two work tables named from sTable plus the suffixes A and B. CREATE TABLE IF NOT
    ''' EXISTS leaves a table that already has that name untouched, so a repeated call with the same
    ''' name does nothing.
    ''' </summary>
    Private Sub TemporaryTable(sTable As String)
        ' Both statements share one Try, so if the A table fails the B table is never attempted,
        ' and the exception is swallowed so the report run carries on either way.
        Try
            '----------------------------------------- TABEL SEMENTARA
            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "A` (" & vbCrLf
            ' The A table holds invoice-level fields (number, dates, relation and salesman codes
            ' with their names, and NETTO) and is indexed on NO_FAKTUR.
            sSQL += "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL += "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL += "  `JTGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL += "  `RELASI` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL += "  `NRELASI` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL += "  `SALESMAN` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL += "  `NSALESMAN` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL += "  `NETTO` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "CREATE TABLE IF NOT EXISTS `" & sTable & "B` (" & vbCrLf
            ' The B table holds payment-level rows keyed by NO_FAKTUR, including the payment type,
            ' amounts, five numbered discount columns and note-offset fields, and is indexed the
            ' same way.
            sSQL += "  `NO_FAKTUR` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `VOUCHER` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `TGL` DATETIME DEFAULT NULL," & vbCrLf
            sSQL += "  `REF` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL += "  `TIPE_BAYAR` VARCHAR(5) DEFAULT NULL," & vbCrLf
            sSQL += "  `NTIPE_BAYAR` VARCHAR(100) DEFAULT NULL," & vbCrLf
            sSQL += "  `BAYAR` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `BIAYA` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC1` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC2` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC3` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC4` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `DISC5` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "  `NO_GIRO` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `UANG_MUKA` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `FAKTUR_POT_NOTA` VARCHAR(20) DEFAULT NULL," & vbCrLf
            sSQL += "  `SALDO_POT_NOTA` DOUBLE DEFAULT 0," & vbCrLf
            sSQL += "INDEX `TABLE_INDEX` (`NO_FAKTUR`)" & vbCrLf
            sSQL += ") ENGINE=InnoDB DEFAULT CHARSET=latin1;" & vbCrLf
            ExecuteSQL(sSQL)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs in a fixed order: check GD access, build sFilter, choose the grouping expression, call
    ''' sp_createSNJUAL for each matching invoice, rebuild LPENJUALAN, drop rows by payment status,
    ''' then open the report. The sp_createSNJUAL calls come before the INSERT so the rows copied
    ''' afterwards reflect what those calls produced.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sFilter As String

        ' The access check only runs when a GD is typed, the installation is not multi-branch,
        ' MSYSTEM.MLOGIN_GD is "0" and the user is not ADMINISTRATOR.
        If txtGD.Text <> "" Then
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        ' Passes when MLOGIN_GD has a row for this user and this GD.
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & MySqlHelper.EscapeString(sUserName) & "' AND GD='" & MySqlHelper.EscapeString(txtGD.Text) & "'") Then
                            ' If that fails, a row with GD='SG' for the user still passes, so such
                            ' a user may pick any GD; otherwise the run stops here before any SQL
                            ' is executed.
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' sFilter is built as plain SQL text that is appended to FROM QRY_FJUALDETIL, both in the
        ' invoice query and in the INSERT below.
        sFilter = ""

        '------------------------------Filter Tanggal ------------------------------
        If cboKriteria.SelectedIndex = 0 Then
            ' Every clause added after this begins with AND, so the rest of the filter depends on
            ' one of these two date branches opening the WHERE. Both ends are formatted as
            ' yyyy/MM/dd and compared with DATE(), so a time part is dropped and both boundary
            ' days are included.
            sFilter = sFilter & "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        ' Index 1 applies the same day range to JTGL instead of TGL. The label change in
        ' cboKriteria_SelectedIndexChanged shows which date is in use.
        If cboKriteria.SelectedIndex = 1 Then
            sFilter = sFilter & "WHERE DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        '------------------------------Filter Tanggal ------------------------------

        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            ' PELANGGAN is compared with the name shown in txtNamaPelanggan_d, not with the typed
            ' code. The name box is filled by txtPelanggan_d_EditValueChanged, so a code with no
            ' match in MPELANGGAN leaves no usable name. A lower bound with no upper bound means
            ' one exact customer.
            sFilter = sFilter & "AND PELANGGAN = '" & MySqlHelper.EscapeString(txtNamaPelanggan_d.Text) & "' " & vbCrLf
        Else
            If txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                ' When both boxes hold codes, the range runs alphabetically by name, so it covers
                ' every customer whose name sorts between the two names, not between the two
                ' codes.
                sFilter = sFilter & "AND PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtNamaPelanggan_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtNamaPelanggan_s.Text) & "' " & vbCrLf
            End If
        End If

        ' With MSYSTEM.AD13 = "1", users other than ADMINISTRATOR see only the customers listed
        ' for them in MLOGIN_CUST, whatever customers are typed.
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                ' Compares CUST, not PELANGGAN, with the customer codes listed for this user, and
                ' is added on top of any customer range typed above.
                sFilter = sFilter & "AND CUST IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "') " & vbCrLf
            End If
        End If

        If txtSalesman.Text <> "" Then
            ' Like the customer filter, this compares SALESMAN with the looked-up name in
            ' txtNamaSalesman, not with the typed code.
            sFilter = sFilter & " AND SALESMAN = '" & MySqlHelper.EscapeString(txtNamaSalesman.Text) & "' " & vbCrLf
        End If


        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            ' Unlike the customer filter, a lower invoice number alone does not mean one invoice:
            ' it selects every NO_FAKTUR from that value upward.
            sFilter = sFilter & " AND NO_FAKTUR>='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
        Else
            If txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then

            Else
                sFilter = sFilter & " AND NO_FAKTUR Between '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' and '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If
        End If


        If txtKodeBarang.Text <> "" Then
            ' A specific item needs both its KLP and its KODE. txtBrg_ButtonClick fills both boxes
            ' together, so picking from the prompt keeps them consistent.
            sFilter = sFilter & " AND KLP = '" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE = '" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                ' With only a group code, the group's INISIAL is read and every group whose
                ' INISIAL starts with it is included.
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim datF As New DataSet
                datF = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisial) & "%'")
                If datF.Tables("MKLPBARANG").Rows.Count > 0 Then
                    ' Builds a quoted, comma-separated list. For example, if the chosen group's
                    ' INISIAL matches groups K1 and K2, this adds " AND KLP IN ( 'K1','K2')". The
                    ' comma is skipped after the last row. If no group matches, no KLP clause is
                    ' added at all.
                    sFilter = sFilter & " AND KLP IN ( "
                    For f = 0 To datF.Tables("MKLPBARANG").Rows.Count - 1
                        sFilter = sFilter & "'" & MySqlHelper.EscapeString(datF.Tables("MKLPBARANG").Rows(f).Item("KODE").ToString) & "'"
                        If f <> datF.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sFilter = sFilter & ","
                        End If
                    Next
                    sFilter = sFilter & ")" & vbCrLf
                End If
            End If
        End If

        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            ' A % in the lower PN box turns the filter into a LIKE pattern, for example "AB%"
            ' matches every PN starting with AB.
            If txtPN_d.Text.Contains("%") Then
                sFilter = sFilter & " AND PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
            Else
                sFilter = sFilter & " AND PN='" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
            End If
        Else
            If txtPN_d.Text = "" And txtPN_s.Text = "" Then

            Else
                ' With both boxes filled, a % in the lower box still wins: the LIKE is used and
                ' the upper box is ignored. Otherwise the two values form an inclusive BETWEEN
                ' range.
                If txtPN_d.Text.Contains("%") Then
                    sFilter = sFilter & " AND PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' "
                Else
                    sFilter = sFilter & " AND PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPN_s.Text) & "' "
                End If
            End If
        End If

        If txtGD.Text <> "" Then
            ' A typed GD has already passed the access check at the top of this method, so it is
            ' used directly.
            sFilter = sFilter & " And GD='" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
        Else
            '------------------------------Filter Gudang------------------------------
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") Then
                            sFilter = sFilter & "AND GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "') " & vbCrLf
                        End If
                    End If
                End If
            End If
            '------------------------------Filter Gudang------------------------------
        End If

        If bAdaToko And txtToko.Text <> "" Then
            ' The branch is matched through TJUALA.CABANG with a subquery on invoice number,
            ' because the filter runs over QRY_FJUALDETIL rows rather than TJUALA itself.
            sFilter = sFilter & " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TJUALA WHERE CABANG='" & MySqlHelper.EscapeString(txtToko.Text) & "') " & vbCrLf
        End If

        If cboHargaNol.SelectedIndex = 1 Then
            ' Index 1 keeps only lines whose HARGA is exactly 0. Any other index adds nothing.
            sFilter = sFilter & " And HARGA = 0 " & vbCrLf
        End If

        ' _sGroup becomes the SQL expression copied into SORT1. PELANGGAN is preset so that an
        ' rgTotal index outside 0 to 6, such as -1 with nothing selected, still groups by
        ' customer.
        Dim _sGroup As String = "PELANGGAN"
        Select Case rgTotal.SelectedIndex
            Case 0
                _sGroup = "PELANGGAN"
            Case 1
                ' Resolves CUST to its MPELANGGAN.KLP, then to that group's NAMA in MKLPPELANGGAN,
                ' row by row.
                _sGroup = "(SELECT NAMA FROM MKLPPELANGGAN WHERE KODE=(SELECT KLP FROM MPELANGGAN WHERE KODE=CUST))"
            Case 2
                _sGroup = "SALESMAN"
            Case 3
                _sGroup = "NO_FAKTUR"
            Case 4
                _sGroup = "REF"
            Case 5
                _sGroup = "DATE(TGL)"
            Case 6
                _sGroup = "DATE(JTGL)"
        End Select

        'Proses cek sinkronisasi SN
        frmProgress2.Show()
        Dim dat As New DataSet
        ' Groups by NO_FAKTUR so each invoice appears once, even though QRY_FJUALDETIL has one row
        ' per line.
        dat = GetDataSet("JUAL", "SELECT NO_FAKTUR FROM QRY_FJUALDETIL " & sFilter & " GROUP BY NO_FAKTUR")
        If dat.Tables("JUAL").Rows.Count > 0 Then
            frmProgress.Show()
            frmProgress.PB.Properties.Minimum = 0
            ' The bar's range equals the invoice count and it steps by 1 per invoice. For example,
            ' 40 invoices give Maximum 40, and the bar is full after the fortieth call.
            frmProgress.PB.Properties.Maximum = dat.Tables("JUAL").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0

            For i = 0 To dat.Tables("JUAL").Rows.Count - 1
                ' The invoice number is escaped before being placed in the CALL. The second
                ' argument is always 'N' here.
                ExecuteSQL("call sp_createSNJUAL('" & MySqlHelper.EscapeString(dat.Tables("JUAL").Rows(i).Item("NO_FAKTUR").ToString) & "','N')")

                frmProgress.PB.PerformStep()
                ' Update() is called explicitly because this loop runs on the UI thread and the
                ' form would not repaint between calls otherwise.
                frmProgress.PB.Update()
                frmProgress.lblInfo.Text = dat.Tables("JUAL").Rows(i).Item("NO_FAKTUR").ToString
                frmProgress.lblInfo.Update()
            Next
            frmProgress.Close()
        End If

        ' LPENJUALAN is emptied completely, so after the INSERT it holds only the rows for this
        ' run's filter.
        sSQL = "DELETE FROM LPENJUALAN" & vbCrLf
        ExecuteSQL(sSQL)

        ' "mmss" gives minutes and seconds only. For example, a run at minute 7, second 5 creates
        ' TEMPTABLE_0705A and TEMPTABLE_0705B, and a run at the same minute and second of another
        ' hour reuses those names.
        Dim TEMPTABLE As String = "TEMPTABLE_" & Now.ToString("mmss")
        TemporaryTable(TEMPTABLE)

        ' The column list and the SELECT list must stay in the same order, because the INSERT
        ' matches them by position, not by name.
        sSQL = "INSERT INTO LPenjualan(SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
        sSQL += "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM)" & vbCrLf
        ' _sGroup is spliced in as SORT1, the column the report groups on. For "Per Kelompok" it
        ' is a subquery that looks up the name of CUST's customer group.
        sSQL += "SELECT " & _sGroup & " AS SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM FROM QRY_FJUALDETIL " & sFilter & vbCrLf
        ExecuteSQL(sSQL)

        ' The payment-status choice is applied after the copy by deleting rows. Index 1 keeps only
        ' LUNAS = 'LUNAS', index 2 removes those rows, and any other index keeps everything.
        If cboStatusFaktur.SelectedIndex = 1 Then ''Lunas
            ExecuteSQL("DELETE FROM LPENJUALAN WHERE LUNAS<>'LUNAS'")
        Else
            If cboStatusFaktur.SelectedIndex = 2 Then ''Belum Lunas
                ExecuteSQL("DELETE FROM LPENJUALAN WHERE LUNAS='LUNAS'")
            End If
        End If

        '==============================================================
        Dim asSQL(), asValues() As String
        ' ReDim asSQL(1) gives two slots, 0 and 1. asSQL holds parameter names and asValues holds
        ' their values at the same index.
        ReDim asSQL(1)
        ReDim asValues(1)

        asSQL(0) = "RangeTgl"
        asSQL(1) = "NamaPerusahaan"

        ' The range is shown as dd/MM/yyyy - dd/MM/yyyy, whichever of TGL or JTGL was filtered on.
        asValues(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        asValues(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ' The seventh argument is False when cboSN is at index 0 and True for any other index.
        ShowReportRibbon(Application.StartupPath & "\Report\LPenjualanDetil.repx", "", asSQL, asValues, "Print Laporan Penjualan", False, IIf(cboSN.SelectedIndex = 0, False, True),
                         "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapPenjualanDetil_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from any focused control. This only works if the form receives
        ' key events before its child controls.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapPenjualanDetil_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month up to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch fields start hidden and are shown only when bAdaToko is set.
        ' cboHargaNol_KeyDown follows the same flag to decide whether Enter moves to txtToko.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False

        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtPelanggan_d.Focus()
    End Sub

    Private Sub frmLapPenjualanDetil_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        ' Keeps GroupControl1 25 pixels smaller than the form in both width and height, so it
        ' resizes with the form.
        GroupControl1.Height = Me.Height - 25 '25 ADALAH BATAS MINIMAL
        GroupControl1.Width = Me.Width - 25
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' The lookup lists NAMA, KODE and AL1. Under AD13 = "1", non-administrators see only the
        ' customers linked to them in MLOGIN_CUST, matching the CUST filter applied when the
        ' report runs.
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is the KODE column, the second in the SELECT list. Setting the text fires
            ' txtPelanggan_d_EditValueChanged, which fills the name used by the filter.
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        ' Enter moves on to the upper customer box. F1 opens the same restricted lookup as the
        ' editor button.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "')"
            End If
        End If
        If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        ' Enter moves on to the salesman box. F1 repeats the lookup from
        ' txtPelanggan_s_ButtonClick.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL = sSQL & "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & sUserName & "')"
                End If
            End If
            If ShowPrompt("Prompt Pelanggan", sSQL, "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                          New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' The salesman lookup is not restricted by user. sValues(1) is KODE, and setting it
        ' triggers the name lookup that the SALESMAN filter relies on.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' With bAdaToko set, the invoice list is limited to TJUALA rows whose TOKO equals sToko.
        ' The sort order is newest first, by date and then by invoice number.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                      "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"},
                      New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(0) is NO_FAKTUR, the first selected column. Invoice filters use the number
            ' directly, so there is no name lookup for these boxes.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Return Or e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                        "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"},
                        New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                      "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"},
                      New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' After the upper invoice box, Enter moves to the date criterion and then to the two
            ' dates, which in turn lead to the item group box.
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "),
                        "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"},
                        New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter from the end date continues to the item group box.
            txtKlpBarang.Focus()
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The lookup shows KODE, INISIAL and NAMA. sValues(0) is KODE, and the run button resolves
        ' it to the INISIAL prefix used for the KLP IN list.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"},
                      New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"},
                          New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"},
                      New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Fills group, item code and item name together from one MBARANG row. sValues(2) is
            ' KLP and sValues(3) is KODE, following the order of the SELECT list.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"},
                          New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' Only the PN value is copied back. Typing a % by hand instead switches the run to a LIKE
        ' match.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"},
                      New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"},
                          New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"},
                      New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter from the upper PN box moves to the GD box, and from there on to cboSN.
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"},
                          New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' GD rows whose TIPE is '1' are left out, and a NULL TIPE counts as '0', so those rows
        ' stay in the list.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    ' Applies the same user narrowing as the run button: without an 'SG' row, only
                    ' the user's own MLOGIN_GD entries are listed.
                    If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                    End If
                End If
            End If
        Else
            ' In multi-branch mode without bAdaToko, the list is limited to GD rows whose CABANG
            ' equals sToko.
            If Not bAdaToko Then
                sSQL = sSQL & "AND CABANG='" & sToko & "' "
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"},
                      New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(2) is KODE, the third selected column, and setting it triggers the GD name
            ' lookup.
            txtGD.Text = sValues(2)
        End If
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                        End If
                    End If
                End If
            Else
                If Not bAdaToko Then
                    sSQL = sSQL & "AND CABANG='" & sToko & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"},
                          New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If

        End If
    End Sub

    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        ' Runs on every edit, so typing a code one character at a time queries MGUDANG for each
        ' keystroke.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            cboHargaNol.Focus()
        End If
    End Sub

    Private Sub cboHargaNol_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter on cboHargaNol runs the report directly unless the branch field is shown, in
            ' which case focus moves to txtToko first.
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The branch list appends the company's own row from MSystem through UNION ALL, so the
        ' company itself can be chosen as a branch. sValues(1) is the code column.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                      New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                      New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter on an empty branch box opens the lookup. Once a branch is set, a further Enter
            ' runs the report.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                      New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_d.Focus()
        End If
    End Sub

    Private Sub cboKriteria_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        ' Only index 0 is labelled as the invoice date; every other index shows the due-date
        ' label, matching the JTGL filter used for index 1.
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' The run button reads this name box, not the code, when filtering PELANGGAN, so the name
        ' must be resolved before the report is run.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Supplies the upper name bound for the alphabetical customer range.
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSalesman.EditValueChanged
        ' Supplies the name that the SALESMAN filter compares against.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        ' The group name is only displayed; the run button filters on the group code and its
        ' INISIAL.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Only MCABANG is searched, so choosing the company's own row from the prompt leaves the
        ' name box without a match, while the code is still used in the TJUALA.CABANG filter.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
