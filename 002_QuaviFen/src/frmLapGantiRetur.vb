' Builds and shows a report over the QRY_FGANTIDETIL view, driven by the filter controls on this
' form. Lookup boxes are filled through ShowPrompt (button click or F1), and their
' EditValueChanged handlers fetch the matching NAMA into companion boxes, which the customer and
' salesman filters later read. Pressing Enter walks focus through the controls in a fixed chain
' that ends by running the report. SimpleButton1_Click turns the filters into one WHERE string,
' optionally calls sp_createSNGANTI per matching NO_FAKTUR, empties and refills LPENJUALAN from
' the view, then opens LGantiRetur.repx with the date range and NamaPerusahaan as parameters.
Imports BELREVEX.CELLULAR
Public Class frmLapGantiRetur
    ''' <summary>
    ''' Prepares a value for use inside a single-quoted SQL literal by doubling each backslash and
    ''' each single quote; Nothing becomes a zero-length string. For example, O'K\1 comes back as
    ''' O''K\\1. Text box values joined into this form's queries go through here.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Assembles sWhere from the filters, one clause per line, and uses it twice: to list the
    ''' distinct NO_FAKTUR values for the SN step and to pick the rows copied into LPENJUALAN. The
    ''' order matters, because both uses read sWhere and the INSERT also needs sOrderBy.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sWhere As String = ""
        ' cboKriteria picks the date column: index 0 compares DATE(TGL) and index 1 compares
        ' DATE(JTGL). DATE() drops the time, so both ends are whole days, inclusive; a row stamped
        ' late on the end day still matches. Only these clauses begin with WHERE, and every later
        ' clause starts with And.
        If cboKriteria.SelectedIndex = 0 Then
            sWhere = sWhere & "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        If cboKriteria.SelectedIndex = 1 Then
            sWhere = sWhere & "WHERE DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        End If
        ' Customer filter: the lower box alone gives an exact match, both boxes empty adds
        ' nothing, and any other combination gives a BETWEEN. It compares against the name boxes
        ' txtNamaPelanggan_d/_s, filled by the EditValueChanged lookups, not against the codes
        ' typed into txtPelanggan_d/_s.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sWhere = sWhere & "And PELANGGAN = '" & SqlText(txtNamaPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            sWhere = sWhere & "And PELANGGAN Between '" & SqlText(txtNamaPelanggan_d.Text) & "' AND '" & SqlText(txtNamaPelanggan_s.Text) & "' " & vbCrLf
        End If

        ' Tested on the salesman code box, but compared against txtNamaSalesman, the name that
        ' txtSalesman_EditValueChanged looked up.
        If txtSalesman.Text <> "" Then
            sWhere = sWhere & " And SALESMAN = '" & SqlText(txtNamaSalesman.Text) & "' " & vbCrLf
        End If

        ' The lower invoice number alone gives an open-ended >= bound, keeping that invoice and
        ' every NO_FAKTUR that compares greater. With both boxes filled it is an inclusive
        ' BETWEEN.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sWhere = sWhere & " And NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sWhere = sWhere & " And NO_FAKTUR Between '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
        End If

        ' An item code narrows to that exact KLP and KODE pair. Without one, a group code widens
        ' to every group that shares its INISIAL prefix.
        If txtKodeBarang.Text <> "" Then
            sWhere = sWhere & " AND KLP = '" & SqlText(txtKlpBarang.Text) & "' AND KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                ' Reads the chosen group's INISIAL, then collects all group codes whose INISIAL
                ' starts with it, so groups whose INISIAL extends the chosen one are included too.
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dsB As New DataSet
                dsB = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
                If dsB.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sWhere = sWhere & " AND KLP IN ( "
                    ' Writes the codes comma-separated and skips the comma after the last row, so
                    ' two rows A and B give AND KLP IN ( 'A','B'). When no row comes back, no KLP
                    ' clause is added at all.
                    For i As Integer = 0 To dsB.Tables("MKLPBARANG").Rows.Count - 1
                        sWhere = sWhere & "'" & dsB.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> dsB.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sWhere = sWhere & ","
                        End If
                    Next
                    sWhere = sWhere & ")" & vbCrLf
                End If
            End If
        End If

        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            ' A % in the lower PN turns the filter into a LIKE pattern, and in the two-box branch
            ' the upper PN is then ignored. Without % it is an exact match or an inclusive
            ' BETWEEN. Unlike the other clauses, these PN clauses end without vbCrLf.
            If txtPN_d.Text.Contains("%") Then
                sWhere = sWhere & " AND PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sWhere = sWhere & " AND PN='" & SqlText(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
        Else
            If txtPN_d.Text.Contains("%") Then
                sWhere = sWhere & " AND PN LIKE '" & SqlText(txtPN_d.Text) & "' "
            Else
                sWhere = sWhere & " AND PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' "
            End If
        End If

        If txtGD.Text <> "" Then
            sWhere = sWhere & " And GD='" & SqlText(txtGD.Text) & "' " & vbCrLf
        End If
        ' Applies only when bAdaToko. It keeps invoices whose TGANTIRETURA header carries the
        ' chosen CABANG, using a subquery on NO_FAKTUR.
        If bAdaToko And txtToko.Text <> "" Then sWhere = sWhere & " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TGANTIRETURA WHERE CABANG='" & SqlText(txtToko.Text) & "') " & vbCrLf

        ' Index 1 limits the report to zero-price lines; any other index leaves price unfiltered.
        If cboHargaNol.SelectedIndex = 1 Then
            sWhere = sWhere & " And HARGA = 0 " & vbCrLf
        End If

        ' Substring match on REF, with % on both sides; chkKecuali flips it to exclude matching
        ' rows instead. Rows whose REF is NULL match neither LIKE nor NOT LIKE.
        If txtRef.Text <> "" Then
            If chkKecuali.Checked Then
                sWhere = sWhere & " AND REF NOT LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
            Else
                sWhere = sWhere & " AND REF LIKE '%" & SqlText(txtRef.Text) & "%' " & vbCrLf
            End If
        End If

        ' sOrderBy is not an ORDER BY; it becomes the SORT1 value selected into each LPENJUALAN
        ' row. Case 0 puts the constant 'TIDAK' in every row, so all rows share one key. Case 2
        ' uses a correlated subquery that returns the group name of the row's CUST via
        ' MPELANGGAN.KLP, or '' when none is found. Any index outside 0-7 keeps PELANGGAN.
        Dim sOrderBy As String = "PELANGGAN"
        Select Case rgTotal.SelectedIndex
            Case 0
                sOrderBy = "'TIDAK'"
            Case 1
                sOrderBy = "PELANGGAN"
            Case 2
                sOrderBy = "IFNULL((SELECT IFNULL(A.NAMA,'') FROM MKLPPELANGGAN A INNER JOIN MPELANGGAN B ON A.KODE=B.KLP WHERE B.KODE=CUST),'')"
            Case 3
                sOrderBy = "SALESMAN"
            Case 4
                sOrderBy = "NO_FAKTUR"
            Case 5
                sOrderBy = "REF"
            Case 6
                sOrderBy = "DATE(TGL)"
            Case 7
                sOrderBy = "DATE(JTGL)"
        End Select

        frmProgress2.Show()
        ' When cboSN is at index 1, sp_createSNGANTI is called once per distinct NO_FAKTUR that
        ' passes the filter, with 'N' as the second argument, before LPENJUALAN is rebuilt. GROUP
        ' BY makes each invoice appear once even when it has many detail lines.
        If cboSN.SelectedIndex = 1 Then
            Dim dsDafFaktur As New DataSet
            dsDafFaktur = GetDataSet("JUAL", "SELECT NO_FAKTUR FROM QRY_FGANTIDETIL " & sWhere & " GROUP BY NO_FAKTUR")
            If dsDafFaktur.Tables("JUAL").Rows.Count > 0 Then
                For j As Integer = 0 To dsDafFaktur.Tables("JUAL").Rows.Count - 1
                    ExecuteSQL("call sp_createSNGANTI('" & SqlText(dsDafFaktur.Tables("JUAL").Rows(j).Item("NO_FAKTUR").ToString) & "','N')")
                Next
            End If
        End If

        ' LPENJUALAN is emptied completely before the insert, so it then holds only the rows from
        ' this run.
        sSQL = "DELETE FROM LPENJUALAN" & vbCrLf
        ExecuteSQL(sSQL)

        ' The INSERT column list and the SELECT list match by position: SORT1 comes first, then
        ' the same columns in the same order. Adding or moving a column means editing both lists
        ' the same way.
        sSQL = "INSERT INTO LPenjualan(SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME," & vbCrLf
        sSQL = sSQL & "ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM)" & vbCrLf
        sSQL = sSQL & "SELECT " & sOrderBy & " AS SORT1,NO_FAKTUR,REF,TGL,TGL2,TERM,JTGL,KET,DISC_BAPAK,ONGKOS,PPN,NILAI_PPN,LAIN2,NETTO,USER_NAME,ICETAK,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,HPP,SN,PELANGGAN,SALESMAN,KONTAK,AL1,TELP,FAX,AL2,NAMA_UMUM,AL1_UMUM,AL2_UMUM,TELP_UMUM,PN,CUST,BAYAR,LUNAS,RECNUM FROM QRY_FGANTIDETIL " & sWhere & vbCrLf
        ExecuteSQL(sSQL)

        ' fName and fValue pair by index. RangeTgl gets the two dates as dd/MM/yyyy joined by " -
        ' ", and NamaPerusahaan gets MSYSTEM's NAMA_PERUSAHAAN, read with no condition.
        Dim fName() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim fValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The seventh argument is True whenever cboSN is at any index other than 0, in line with
        ' the SN step above.
        ShowReportRibbon(Application.StartupPath & "\Report\LGantiRetur.repx",
                         "", fName, fValue, "Print Laporan Ganti Retur Penjualan", False,
                         IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing,
                         ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapGantiRetur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Defaults the range to the first of the current month through now. The pickers hold full
    ''' DateTime values, but only the date part reaches the filter and the RangeTgl text. The store
    ''' controls stay hidden unless bAdaToko, the same flag that gates the store filter in
    ''' SimpleButton1_Click.
    ''' </summary>
    Private Sub frmLapGantiRetur_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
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

    ''' <summary>
    ''' Keeps GroupControl1 25 pixels smaller than the form in each dimension, so an 800x600 form
    ''' gives a 775x575 group.
    ''' </summary>
    Private Sub frmLapGantiRetur_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        GroupControl1.Height = Me.Height - 25
        GroupControl1.Width = Me.Width - 25
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores sValues(1), the KODE column by its position in the prompt's SELECT. Setting the text
    ''' then refreshes txtNamaPelanggan_d through its EditValueChanged handler.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
                      New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper customer box; F1 opens the same prompt as the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Return Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
                      New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Upper customer bound. sValues(1) is KODE, and the name lookup in
    ''' txtPelanggan_s_EditValueChanged follows from it.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
                      New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the salesman box; F1 repeats the button's prompt.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Return Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN",
                      New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues(1) is KODE. Its EditValueChanged handler fills txtNamaSalesman, the box the salesman
    ''' filter compares against.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN",
                      New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the lower invoice box; F1 repeats the salesman prompt.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Return Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN",
                      New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists header rows from TGANTIRETURA joined to MPELANGGAN, limited to the current sToko when
    ''' bAdaToko, and takes sValues(0), which is NO_FAKTUR. The INNER JOIN drops headers whose
    ''' PELANGGAN has no MPELANGGAN row.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO " &
                      "FROM TGANTIRETURA A " &
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " &
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "),
                      "TJUALA",
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                      IIf(bAdaToko = False, False, True),
                      New String() {"TGL DESC", "NO_FAKTUR DESC"},
                      New Integer() {150, 100, 100, 200, 100},
                      New Boolean() {True, True, True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper invoice box; F1 repeats the button's prompt.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO " &
                      "FROM TGANTIRETURA A " &
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " &
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "),
                      "TJUALA",
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                      IIf(bAdaToko = False, False, True),
                      New String() {"TGL DESC", "NO_FAKTUR DESC"},
                      New Integer() {150, 100, 100, 200, 100},
                      New Boolean() {True, True, True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same invoice list as the lower box; the chosen NO_FAKTUR becomes the upper BETWEEN bound.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO " &
                      "FROM TGANTIRETURA A " &
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " &
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "),
                      "TJUALA",
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                      IIf(bAdaToko = False, False, True),
                      New String() {"TGL DESC", "NO_FAKTUR DESC"},
                      New Integer() {150, 100, 100, 200, 100},
                      New Boolean() {True, True, True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter jumps to cboKriteria, so the date criterion follows the invoice boxes in the Enter
    ''' chain.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Faktur",
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO " &
                      "FROM TGANTIRETURA A " &
                      "INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " &
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "),
                      "TJUALA",
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"},
                      IIf(bAdaToko = False, False, True),
                      New String() {"TGL DESC", "NO_FAKTUR DESC"},
                      New Integer() {150, 100, 100, 200, 100},
                      New Boolean() {True, True, True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the end date to the item group box.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' sValues(0) is KODE, the group code that SimpleButton1_Click widens by INISIAL when no item
    ''' code is set.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG",
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False,
                      New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG",
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False,
                      New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the group, item code and item name together from one MBARANG row (indexes 2, 3 and 0
    ''' of NAMA,PN,KLP,KODE). This keeps KLP and KODE consistent for the paired filter.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG",
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False,
                      New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the lower PN box; F1 repeats the item prompt with the same three assignments.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG",
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False,
                      New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lower PN. Typing a % by hand instead of choosing from the prompt switches the filter to
    ''' LIKE.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG",
                      New String() {"PN", "Kelompok", "Kode"}, False,
                      New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper PN box; F1 repeats the PN prompt.
    ''' </summary>
    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG",
                      New String() {"PN", "Kelompok", "Kode"}, False,
                      New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Upper PN bound; it is used only when the lower PN has no %.
    ''' </summary>
    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG",
                      New String() {"PN", "Kelompok", "Kode"}, False,
                      New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the warehouse box; F1 repeats the PN prompt.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            txtGD.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG",
                      New String() {"PN", "Kelompok", "Kode"}, False,
                      New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides warehouses whose TIPE is '1'. IFNULL treats a NULL TIPE as '0', so those warehouses
    ''' still appear.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'",
                      "MGUDANG", New String() {"Kode", "Daftar Gudang"}, True,
                      New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to cboSN; F1 repeats the warehouse prompt.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            cboSN.Focus()
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG",
                          New String() {"Kode", "Daftar Gudang"}, True,
                          New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True},
                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up NAMA in MGUDANG for whatever code is now in txtGD and shows it beside the code.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Enter moves from the SN choice to the zero-price choice.
    ''' </summary>
    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            cboHargaNol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' End of the Enter chain: goes to the store box when bAdaToko, and otherwise runs the report
    ''' directly.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues(1) is the branch KODE, used by the CABANG subquery in the filter.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
                      New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' On an empty store box, Enter opens the prompt instead of running the report; once a code is
    ''' present, Enter runs the report.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Windows.Forms.Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
                      New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG",
                      New String() {"Nama", "Kode", "Alamat"}, False,
                      New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the criterion choice to the start date.
    ''' </summary>
    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Return Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The label follows cboKriteria: index 0 filters TGL, and any other index is labelled as the
    ''' due-date column.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    ''' <summary>
    ''' The customer filter reads txtNamaPelanggan_d, so this lookup supplies the value the filter
    ''' actually compares.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Supplies txtNamaPelanggan_s, the upper bound of the customer BETWEEN.
    ''' </summary>
    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Supplies txtNamaSalesman, which the salesman clause compares against SALESMAN.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the group name only; the filter itself uses the code in txtKlpBarang.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the branch name for the code; the filter uses the code in txtToko.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
