' Builds a bonus-on-sales report. The user picks filters on the form, and the run button turns
' them into one SQL WHERE clause. It then copies the matching sale lines from QRY_FJUALDETIL into
' the LPENJUALAN work table, prices each line with its item group's bonus rate and opens a report
' layout over that table. Every lookup box works the same way: a button click or F1 opens a
' ShowPrompt list and copies the chosen column from sValues into the box, while Enter moves focus
' from field to field until the last one runs the report. Each code box's change handler refreshes
' the name label beside it, and the customer and salesman filters read those labels.
Imports BELREVEX
Public Class frmLapBonusPenjualan
    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling backslashes and single quotes,
    ''' so "O'Neil" becomes "O''Neil" and "A\B" becomes "A\\B". Every user-typed value placed in the
    ''' clause and in the lookups goes through here.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Runs the report in a fixed order: build the clause, optionally prepare serial numbers, empty
    ''' the work table, fill it, price it, then show the layout. The clause starts with WHERE
    ''' JFORM=1 so that every optional filter after it can simply append "AND ...", and each filter
    ''' is added only when its box or choice is set.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' sKriteria collects the clause text and is reused unchanged by the serial-number query
        ' and the insert; stemp is the same variable as sTemp below, since names are not case
        ' sensitive.
        Dim sKriteria, stemp As String
        Dim s() As String
        sKriteria = ""

        sKriteria = sKriteria & "WHERE JFORM=1 " & vbCrLf

        ' Index 0 filters on the sale date and index 1 on the due date; any other index adds no
        ' date filter. DATE() drops the time, so with the default range of the 1st of the month to
        ' Now, a sale made later today still falls inside the inclusive BETWEEN.
        If cboKriteria.SelectedIndex = 0 Then
            '0 Tanggal
            sKriteria = sKriteria & "AND DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            '1 Jatuh Tempo
            sKriteria = sKriteria & "AND DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If

        ' A start customer alone gives an exact match, and both together give a BETWEEN range.
        ' With only the end filled the ElseIf still runs, using the empty start name as the lower
        ' bound. The values compared are the name labels filled by the customer change handlers,
        ' not the code boxes.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sKriteria = sKriteria & "And PELANGGAN = '" & SqlStr(txtNamaPelanggan_d.Text) & "' " & vbCrLf
        ElseIf Not (txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "") Then
            sKriteria = sKriteria & "And PELANGGAN Between '" & SqlStr(txtNamaPelanggan_d.Text) & "' AND '" & SqlStr(txtNamaPelanggan_s.Text) & "' " & vbCrLf
        End If

        ' The test is on the salesman code box, but the value compared with SALESMAN is the name
        ' label's text.
        If txtSalesman.Text <> "" Then sKriteria = sKriteria & " And SALESMAN = '" & SqlStr(txtNamaSalesman.Text) & "' " & vbCrLf
        ' Unlike the customer filter, a start invoice alone is an open lower bound, so it selects
        ' that number and every later one in string order. For example, start "F002" keeps "F002"
        ' and "F010" but drops "F001".
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sKriteria = sKriteria & " And NO_FAKTUR>='" & SqlStr(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf Not (txtFaktur_d.Text = "" And txtFaktur_s.Text = "") Then
            sKriteria = sKriteria & " And NO_FAKTUR Between '" & SqlStr(txtFaktur_d.Text) & "' and '" & SqlStr(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        ' A chosen item narrows the report to that exact item within its group. Only when no item
        ' is chosen does a group code widen to every group that shares its prefix.
        If txtKodeBarang.Text <> "" Then
            sKriteria = sKriteria & " AND KLP = '" & SqlStr(txtKlpBarang.Text) & "' AND KODE = '" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                ' Reads the chosen group's INISIAL, then gathers each group whose INISIAL starts
                ' with it. A group with INISIAL "AB" also pulls in groups "ABC" and "ABX", so
                ' groups named by a longer prefix are reported together with it.
                Dim sSisip As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dt As New DataSet
                dt = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sSisip) & "%'")
                ' When no group row matches, the IN list is left out entirely, because an empty IN
                ' () list would not be valid SQL.
                If dt.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sKriteria += " AND KLP IN ( "
                    For i As Integer = 0 To dt.Tables("MKLPBARANG").Rows.Count - 1
                        ' Produces 'K1','K2','K3': a comma follows every code except the last, and
                        ' the list is then closed.
                        sKriteria = sKriteria & "'" & dt.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                        If i <> dt.Tables("MKLPBARANG").Rows.Count - 1 Then sKriteria += ","
                    Next
                    sKriteria += ")" & vbCrLf
                End If
            End If
        End If

        ' A % in the start PN switches to LIKE with that pattern and ignores the end PN. Otherwise
        ' the rules match the customer filter: an exact match for a start alone and BETWEEN when
        ' the end is set. These pieces add no line break but keep a space on each side, so the
        ' next AND still joins cleanly.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then sKriteria = sKriteria & " AND PN LIKE '" & SqlStr(txtPN_d.Text) & "' " Else sKriteria = sKriteria & " AND PN='" & SqlStr(txtPN_d.Text) & "' "
        ElseIf Not (txtPN_d.Text = "" And txtPN_s.Text = "") Then
            If txtPN_d.Text.Contains("%") Then sKriteria = sKriteria & " AND PN LIKE '" & SqlStr(txtPN_d.Text) & "' " Else sKriteria = sKriteria & " AND PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(txtPN_s.Text) & "' "
        End If

        ' The warehouse code is matched exactly against GD.
        If txtGD.Text <> "" Then sKriteria = sKriteria & " And GD='" & SqlStr(txtGD.Text) & "' " & vbCrLf
        ' A chosen store keeps the invoices saved for it; its code is the statements' @p0.
        If bAdaToko And txtToko.Text <> "" Then sKriteria += " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TJUALA WHERE CABANG=@p0) " & vbCrLf
        ' Index 1 keeps only lines sold at a zero price. This tests the source query's HARGA,
        ' before the copied rows are given their bonus rate further down.
        If cboHargaNol.SelectedIndex = 1 Then sKriteria += " And HARGA = 0 " & vbCrLf

        ' Only the start ref decides whether the filter is added. A start ref alone gives an exact
        ' match; otherwise txtRef_s is used as the upper bound.
        If txtRef.Text <> "" And txtRef_s.Text = "" Then
            sKriteria = sKriteria & " AND REF = '" & SqlStr(txtRef.Text) & "' "
        ElseIf txtRef.Text <> "" Then
            sKriteria = sKriteria & " AND REF BETWEEN '" & SqlStr(txtRef.Text) & "' AND '" & SqlStr(txtRef_s.Text) & "' "
        End If
        ' Picks the expression copied into SORT1, the value the layout can group on. Index 0
        ' yields the constant 'TIDAK', so every row shares one group. Index 2 looks up the
        ' customer group name through CUST, and IFNULL turns a missing customer or group into ''
        ' so the row still lands in a group. An index outside 0 to 7 keeps the PELANGGAN default
        ' set here.
        sTemp = "PELANGGAN"
        Select Case rgTotal.SelectedIndex
            Case 0 '0. Blank
                sTemp = "'TIDAK'"
            Case 1 '1. Per Pelanggan
                sTemp = "PELANGGAN"
            Case 2 '2. Per Kelompok Pelanggan
                sTemp = "IFNULL((SELECT IFNULL(A.NAMA,'') FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=CUST),'')"
            Case 3 '3. Per Salesman
                sTemp = "SALESMAN"
            Case 4 '4. Per Faktur
                sTemp = "NO_FAKTUR"
            Case 5 '5. Per Ref
                sTemp = "REF"
            Case 6 '6. Per Tanggal
                sTemp = "DATE(TGL)"
            Case 7 '7. Per Tanggal Jatuh Tempo
                sTemp = "DATE(JTGL)"
        End Select
        frmProgress2.Show()
        ' With the serial-number option on, sp_createSNJUAL is called once for each invoice the
        ' filters select, with 'N' as its second argument, before the work table is filled. GROUP
        ' BY NO_FAKTUR keeps an invoice with several lines from being processed more than once.
        If cboSN.SelectedIndex = 1 Then
            Dim dt As New DataSet
            ' The store code in txtToko.Text goes along as the parameter value, so the store
            ' filter works here just as it does in the insert.
            dt = GetDataSetParam("JUAL", "SELECT NO_FAKTUR FROM QRY_FJUALDETIL " & sKriteria & " GROUP BY NO_FAKTUR", txtToko.Text)
            If dt.Tables("JUAL").Rows.Count > 0 Then
                For i As Integer = 0 To dt.Tables("JUAL").Rows.Count - 1
                    ' Invoice numbers read back from the database are escaped again, because they
                    ' are placed inside a quoted argument.
                    ExecuteSQL("call sp_createSNJUAL('" & SqlStr(dt.Tables("JUAL").Rows(i)("NO_FAKTUR").ToString) & "','N')")
                Next
            End If
        End If

        ' The work table is emptied on every run so that lines from an earlier run never mix into
        ' this report.
        sSQL = "DELETE FROM LPENJUALAN" & vbCrLf
        ExecuteSQL(sSQL)

        ' Copies the filtered lines into LPENJUALAN with HARGA and TOTAL forced to 0, and the
        ' chosen grouping expression stored as SORT1. The column lists of the INSERT and the
        ' SELECT must stay in the same order.
        sSQL = "INSERT INTO LPenjualan(SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
        sSQL += "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM)" & vbCrLf
        sSQL = sSQL & "SELECT " & sTemp & " AS SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,0 AS HARGA,0 AS TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM FROM QRY_FJUALDETIL " & sKriteria & vbCrLf
        ExecuteSQLParam(sSQL, txtToko.Text)

        ' Must run after the insert. Each row takes its group's NILAI_BONUS as HARGA and QTY times
        ' that rate as TOTAL: for example, QTY 4 with a bonus of 2500 gives TOTAL 10000. Because
        ' this is an inner join, rows whose KLP has no MKLPBARANG record keep the 0 written by the
        ' insert.
        sSQL = "UPDATE LPENJUALAN INNER JOIN MKLPBARANG ON LPENJUALAN.KLP=MKLPBARANG.KODE SET HARGA=MKLPBARANG.NILAI_BONUS,TOTAL=QTY*MKLPBARANG.NILAI_BONUS;"
        ExecuteSQL(sSQL)

        ' s holds the report parameter names and v their values, paired by index. The range text
        ' is always built from the two date boxes in dd/MM/yyyy order, even when no date filter
        ' was applied.
        ReDim s(1)
        Dim v(1) As String
        s(0) = "RangeTgl"
        v(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        s(1) = "NamaPerusahaan"
        ' The company name comes from MSYSTEM, read with no criteria.
        v(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' Opens the LBonusPenjualan layout from the Report folder beside the executable, passing
        ' the parameter pairs. One flag argument is False for the first serial-number option and
        ' True for any other.
        Call ShowReportRibbon(Application.StartupPath & "\Report\LBonusPenjualan.repx", "", s, v, "Print Laporan Bonus Penjualan", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as the close button.
    ''' </summary>
    Private Sub frmLapBonusPenjualan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the button icons from the main form's shared image list. It defaults the range to the
    ''' current month so far (on the 15th, from the 1st to the 15th) and shows the store controls
    ''' only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapBonusPenjualan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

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

    ''' <summary>
    ''' Keeps the group panel 25 pixels narrower and shorter than the form as the form is resized.
    ''' </summary>
    Private Sub frmLapBonusPenjualan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        GroupControl1.Height = Me.Height - 25
        GroupControl1.Width = Me.Width - 25
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The customer list columns are NAMA, KODE, AL1, so sValues(1) is the code; the change handler
    ''' then fills the name label.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the end customer; F1 opens the same list as the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the salesman box, the next step in the focus chain.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' As with customers, sValues(1) is the salesman's KODE.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is set, the invoice list is limited to the store in sToko. It is shown
        ' newest first by TGL and then NO_FAKTUR, and the box takes NO_FAKTUR from sValues(0).
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter jumps to the date-criteria combo, so the chain continues with cboKriteria, the two
    ''' dates and the item group.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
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
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The group list starts with KODE, so sValues(0) is the group code the filter uses.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking an item fills the group, code and name together from the NAMA, PN, KLP, KODE columns
    ''' by position. This way the filter's KLP and KODE pair always come from the same MBARANG row,
    ''' and setting the group box also refreshes its name label.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The PN list starts with PN, so sValues(0) is the part number itself.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the warehouse box.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The warehouse list hides rows with TIPE '1'. IFNULL counts a null TIPE as '0', so warehouses
    ''' with no type still appear.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit, so typing a code issues one lookup per keystroke, and the label tracks
    ''' the name stored for the exact text typed.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Enter moves on to the zero-price choice.
    ''' </summary>
    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With stores enabled, Enter goes to the store box. Otherwise this is the last field, and
    ''' Enter runs the report.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The store list columns are NAMA, KODE, AL1, so sValues(1) is the store code passed to the
    ''' queries.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the list. Enter opens it only while the box is empty, and runs the report
    ''' once a store is filled in.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtToko.Text = sValues(1)
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Index 0 labels the range as the sale date, and every other index labels it as the due date.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    ''' <summary>
    ''' The name filled here is the value the customer filter compares with PELANGGAN as the lower
    ''' bound.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The end customer's name becomes the upper bound of the customer range.
    ''' </summary>
    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The salesman name filled here is the value compared with SALESMAN when the report runs.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlStr(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Only shows the group name; the group filter itself uses the code in txtKlpBarang.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Only shows the store name; the queries use the code in txtToko.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
