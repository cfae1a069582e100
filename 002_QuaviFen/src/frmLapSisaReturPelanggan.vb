' Builds a report of customer returns that are still not replaced as of a chosen date. The print
' button calls createTempTable, which empties the work table LSisaRetur and inserts one row per
' returned serial number. It then marks rows as received, in ID order, from the replacement
' records of the same customer and item. Finally it adds AWAL_RETUR into SISA, and the report file
' is opened over that table with header texts. The other handlers fill the filter boxes through
' ShowPrompt and the shared sValues array, show the matching names, and move focus from field to
' field on Enter.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR

Public Class frmLapSisaReturPelanggan

    Dim sBarang As String = ""
    Dim dAkhir As Double = 0

    ''' <summary>
    ''' Makes a value usable inside a single-quoted SQL literal by doubling backslashes and single
    ''' quotes, for example O'Neil\X becomes O''Neil\\X. Nothing becomes an empty string, so callers
    ''' can pass a text box value directly.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds LSisaRetur in three steps that must run in this order: insert return rows, match
    ''' them against replacements, then apply AWAL_RETUR to SISA. A failure in any step shows its
    ''' message and skips the steps after it.
    ''' </summary>
    Private Sub createTempTable()
        Try
            ' The table is shared between runs, so rows from an earlier report are removed before
            ' new ones are inserted.
            ExecuteSQL("DELETE FROM LSisaRetur")

            '------------------------RETUR PELANGGAN-------------------------
            sSQL = "INSERT INTO LSisaRetur(AWAL_RETUR,AWAL_TERIMA,CABANG,NO_FAKTUR,TGL,REF,SUPP,SUPPLIER,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,SN,QTY_TERIMA,SN_TERIMA,NO_TERIMA,SISA,HARGA)" & vbCrLf
            ' Each inserted row stands for one serial unit, so QTY and SISA start at 1 and
            ' QTY_TERIMA at 0. The customer code goes into SUPP and the customer name into
            ' SUPPLIER, and later steps group on SUPP.
            sSQL = sSQL & "SELECT 0 AS AWAL_RETUR,0 AS AWAL_TERIMA,T1.CABANG,T1.NO_FAKTUR,T1.TGL,T1.REF,T1.PELANGGAN,(SELECT NAMA FROM MPelanggan WHERE KODE=T1.PELANGGAN) AS CUST,T1.KLP,T1.KODE,1 AS TRACKING,T1.NAMA,T1.GD,1 AS QTY,T1.SATUAN,T1.SN,0 AS QTY_TERIMA,'' AS SN_TERIMA,'' AS NO_TERIMA,1 AS SISA,T1.HARGA FROM(" & vbCrLf
            ' Joining header, detail and serial tables gives one row per serial number. INPOS is
            ' carried along only to order the insert.
            sSQL = sSQL & "SELECT A.CABANG,A.NO_FAKTUR,A.TGL,A.PELANGGAN,A.REF,B.KLP,B.KODE,(SELECT NAMA FROM MBARANG WHERE KLP=B.KLP AND KODE=B.KODE) AS NAMA,B.GD,B.SATUAN,C.SN,C.INPOS,B.HARGA FROM TReturJualA A INNER JOIN TReturJualB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TReturJualC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
            ' Returns whose REF is 'POTONG NOTA' are left out of the report entirely.
            sSQL = sSQL & "WHERE A.REF<>'POTONG NOTA' " & vbCrLf & vbCrLf
            ' The date bound is inclusive, so returns dated on the chosen day count. Both sides
            ' are compared as yyyy/MM/dd text.
            sSQL = sSQL & "AND DATE(A.TGL) <= '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' The branch filter applies only when branches are enabled and a branch code was
            ' entered.
            If bAdaToko And txtToko.Text <> "" Then
                sSQL = sSQL & "AND A.CABANG = '" & EscapeSql(txtToko.Text) & "' " & vbCrLf
            End If

            ' With only the first customer box filled, the match is exact. With both boxes empty
            ' there is no filter. Any other case becomes an inclusive range: for example, an empty
            ' first box and C010 in the second gives PELANGGAN >= '' AND <= 'C010'.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL & "AND A.PELANGGAN = '" & EscapeSql(txtPelanggan_d.Text) & "' " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then

            Else
                sSQL = sSQL & "AND (A.PELANGGAN >= '" & EscapeSql(txtPelanggan_d.Text) & "' AND A.PELANGGAN <= '" & EscapeSql(txtPelanggan_s.Text) & "') " & vbCrLf
            End If

            ' An item code selects exactly that group and code. Without one, a group code widens
            ' to every group whose INISIAL starts with that group's INISIAL, so subgroups sharing
            ' the prefix are included.
            If txtKodeBarang.Text <> "" Then
                sSQL = sSQL & " AND B.KLP = '" & EscapeSql(txtKlpBarang.Text) & "' AND B.KODE = '" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
            Else
                If txtKlpBarang.Text <> "" Then
                    Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim ds As New DataSet
                    ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscapeSql(sInisial) & "%'")
                    ' If the lookup returns no groups, no group condition is added and every group
                    ' stays in the result.
                    If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                        sSQL = sSQL & " AND B.KLP IN ( "
                        For j As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                            sSQL = sSQL & "'" & EscapeSql(ds.Tables("MKLPBARANG").Rows(j).Item("KODE").ToString) & "'"
                            ' A comma goes between codes but not after the last one, so three
                            ' codes give ('A','B','C').
                            If j <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                                sSQL = sSQL & ","
                            End If
                        Next
                        sSQL = sSQL & ")" & vbCrLf
                    End If

                End If
            End If

            sSQL = sSQL & ") T1" & vbCrLf
            ' Rows are inserted in serial-entry order. The matching step below always takes the
            ' lowest unmatched ID, so the insert order decides which returns are consumed first.
            sSQL = sSQL & "ORDER BY T1.INPOS" & vbCrLf
            sSQL = sSQL & vbCrLf
            ExecuteSQL(sSQL)

            '--------------UNTUK GET TOTAL QTY YANG SUDAH DITERIMA
            sSQL = "SELECT SUPP,KLP,KODE FROM LSISARETUR GROUP BY SUPP,KLP,KODE"
            Dim ds4 As New DataSet
            ds4 = GetDataSet("LSISARETUR", sSQL)
            If ds4.Tables("LSISARETUR").Rows.Count <> 0 Then
                Dim iRow As Integer
                For iRow = 0 To ds4.Tables("LSISARETUR").Rows.Count - 1
                    Dim sSUPP As String = ds4.Tables("LSISARETUR").Rows(iRow).Item("SUPP").ToString
                    Dim sKLP As String = ds4.Tables("LSISARETUR").Rows(iRow).Item("KLP").ToString
                    Dim sKODE As String = ds4.Tables("LSISARETUR").Rows(iRow).Item("KODE").ToString

                    ' This fetches the replacement serials for the same customer and item up to
                    ' the same date, in entry order. Items are matched by count, so a
                    ' replacement's SN does not have to equal the returned SN.
                    sSQL = "SELECT TB.NO_FAKTUR AS NO_TERIMA,TB.PELANGGAN AS SUPP,TB.KLP,TB.KODE,TB.SN AS SN_TERIMA,TB.HARGA FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT A.NO_FAKTUR,A.PELANGGAN,B.KLP,B.KODE,C.SN,C.INPOS,B.HARGA FROM TGantiReturA A INNER JOIN TGantiReturB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TGantiReturC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
                    sSQL = sSQL & "WHERE DATE(A.TGL) <= '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    sSQL = sSQL & "AND A.PELANGGAN = '" & EscapeSql(sSUPP) & "' " & vbCrLf
                    sSQL = sSQL & "AND B.KLP = '" & EscapeSql(sKLP) & "' " & vbCrLf
                    sSQL = sSQL & "AND B.KODE = '" & EscapeSql(sKODE) & "' " & vbCrLf
                    sSQL = sSQL & ") TB " & vbCrLf
                    sSQL = sSQL & "ORDER BY TB.INPOS" & vbCrLf


                    Dim ds3 As New DataSet
                    Dim sPesan As String = ""
                    ds3 = GetDataSet("TERIMA", sSQL)
                    If ds3.Tables("TERIMA").Rows.Count > 0 Then
                        Dim iLoop2 As Integer
                        For iLoop2 = 0 To ds3.Tables("TERIMA").Rows.Count - 1
                            ' Each replacement closes the lowest-ID row that is still open. For
                            ' example, return rows with IDs 5, 6 and 7 and two replacements set
                            ' IDs 5 and 6 to SISA 0 and leave ID 7 at SISA 1. An error in one
                            ' update is ignored and the loop moves on.
                            Try
                                Dim id As Integer = GetFieldValue("LSISARETUR", "SUPP='" & EscapeSql(sSUPP) & "' AND KLP='" & EscapeSql(sKLP) & "' AND KODE='" & EscapeSql(sKODE) & "' AND QTY_TERIMA=0", "MIN(ID)", "")
                                ' HARGA is written with the invariant culture so the decimal
                                ' separator is always a dot. For example, 1500.5 is written as
                                ' "1500.5" whatever the machine's regional setting.
                                sSQL = "UPDATE LSISARETUR SET QTY_TERIMA=1,HARGA_TERIMA='" & CDbl(ds3.Tables("TERIMA").Rows(iLoop2).Item("HARGA")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "',SN_TERIMA='" & EscapeSql(ds3.Tables("TERIMA").Rows(iLoop2).Item("SN_TERIMA").ToString) & "',NO_TERIMA='" & EscapeSql(ds3.Tables("TERIMA").Rows(iLoop2).Item("NO_TERIMA").ToString) & "',SISA=0 " & vbCrLf
                                sSQL = sSQL & "WHERE ID='" & id & "'"
                                ExecuteSQL(sSQL)
                            Catch ex As Exception

                            End Try
                        Next

                    End If

                Next
            End If

            ' SISA is final only after this step. Rows whose AWAL_RETUR is still 0, as inserted
            ' above, keep the 1 or 0 set by matching.
            sSQL = "UPDATE LSisaRetur SET SISA=SISA+AWAL_RETUR" & vbCrLf
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Computes an opening balance for one customer and item: serials returned minus serials
    ''' replaced strictly before the chosen date. The result is written to AWAL_RETUR of the single
    ''' row with the given SUPP and ID. For example, 4 returned and 1 replaced before the date store
    ''' 3. Errors are ignored silently.
    ''' </summary>
    Private Sub SaldoAwal(ByVal sSUPP As String, ByVal sKLP As String, ByVal sKODE As String, ByVal iID As String)
        Try
            Dim Retur As Double = 0
            Dim Terima As Double = 0

            ' This join links serials by invoice, group and code rather than by RECNUM as in
            ' createTempTable.
            sSQL = "SELECT COUNT(C.SN) AS RETUR FROM TReturJualA A INNER JOIN TReturJualB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TReturJualC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            sSQL = sSQL & "WHERE A.PELANGGAN='" & EscapeSql(sSUPP) & "' AND B.KLP='" & EscapeSql(sKLP) & "' AND B.KODE='" & EscapeSql(sKODE) & "'" & vbCrLf
            ' The bound is strictly before the date, so this counts only what happened before the
            ' report day that createTempTable includes.
            sSQL = sSQL & "AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Dim ds1 As New DataSet
            ds1 = GetDataSet("RETUR", sSQL)
            If ds1.Tables("RETUR").Rows.Count > 0 Then
                Retur = ds1.Tables("RETUR").Rows(0).Item("RETUR")
            End If

            sSQL = "SELECT COUNT(C.SN) AS TERIMA FROM TGantiReturA A INNER JOIN TGantiReturB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TGantiReturC C ON B.NO_FAKTUR=C.NO_FAKTUR AND B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
            sSQL = sSQL & vbTab & "WHERE A.PELANGGAN='" & EscapeSql(sSUPP) & "' AND B.KLP='" & EscapeSql(sKLP) & "' AND B.KODE='" & EscapeSql(sKODE) & "'" & vbCrLf
            sSQL = sSQL & vbTab & "AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            Dim ds2 As New DataSet
            ds2 = GetDataSet("TERIMA", sSQL)
            If ds2.Tables("TERIMA").Rows.Count > 0 Then
                Terima = ds2.Tables("TERIMA").Rows(0).Item("TERIMA")
            End If

            ' Both counts are placed into the SQL as numbers and the server evaluates the
            ' subtraction, for example AWAL_RETUR=4-1.
            sSQL = "UPDATE LSisaRetur SET AWAL_RETUR=" & Retur & "-" & Terima & " WHERE SUPP='" & EscapeSql(sSUPP) & "' AND ID='" & EscapeSql(iID) & "' " & vbCrLf
            ExecuteSQL(sSQL)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' createTempTable must finish before the report opens, because the report reads LSisaRetur.
    ''' The report opens even if building the table failed.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sWhere As String = ""

        frmProgress2.Show()
        createTempTable()

        ' These header fields are filled by position from sValue. GD receives the customer range
        ' text, TGL the date text, and NamaPerusahaan the company name from MSYSTEM.
        Dim sField() As String = {"GD", "TGL", "NamaPerusahaan"}
        ' "Semua Pelanggan" is shown only when both customer boxes are empty. Otherwise both codes
        ' and their names are printed, even if one box is empty.
        Dim sValue() As String = {IIf(txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "", "Semua Pelanggan", "Dari Pelanggan : " & txtPelanggan_d.Text & " [" & txtNamaPelanggan_d.Text & "] s.d " & txtPelanggan_s.Text & " [" & txtNamaPelanggan_s.Text & "]"), "Sampai Tanggal : " & Format(dtTgl_d.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' Choosing the second entry of cboSN switches on one boolean option of ShowReportRibbon.
        ' Every other selection passes False.
        ShowReportRibbon(Application.StartupPath & "\Report\LSisaReturPelanggan.repx", "", sField, sValue, "Print Sisa Stock Retur Pelanggan", False, IIf(cboSN.SelectedIndex = 1, True, False), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapSisaReturPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Both dates start at today. The branch label and boxes are hidden first and shown only when
    ''' bAdaToko is set, matching the branch filter in createTempTable.
    ''' </summary>
    Private Sub frmLapSisaReturPelanggan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        dtTgl_d.DateTime = Now
        dtTgl_s.DateTime = Now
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

    Private Sub frmLapSisaReturPelanggan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The group prompt lists KODE first, so sValues(0) holds the chosen group code.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty or unknown group code opens the prompt instead of moving on. A valid code
    ''' moves focus to the item code. F1 always opens the prompt.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'") Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item list is limited to the entered group when there is one. sValues follows the SELECT
    ''' column order NAMA, PN, KLP, KODE.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            ' The group is set before the code so that txtKodeBarang_EditValueChanged looks up the
            ' name under the newly chosen group.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter checks that the group and code pair exists in MBARANG. If not, it reopens the prompt.
    ''' If valid, it moves on to the start date.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'") Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                dtTgl_d.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The Enter chain runs from customer to group, item, dates and cboSN. It ends here by going to
    ''' the branch box when branches exist, or by starting the report directly.
    ''' </summary>
    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The list combines MCABANG branches with the company's own row from MSystem. sValues(1)
        ' is the code column in both parts.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty branch box opens the prompt. Enter on a filled box starts the report,
    ''' making this the last stop of the Enter chain when branches are enabled.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The displayed name is looked up again on every change of the item code, using the current
    ''' group code.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Branch names are looked up only in MCABANG, not in the MSystem row offered by the branch
        ' prompt.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' The customer prompt lists NAMA, KODE, AL1, so sValues(1) is the customer code.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_d_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each change refreshes the name shown next to the code. This name is also printed in the
    ''' report header range text.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
