' Builds a sales-ranking report. It sums the quantities sold per item over a date range from two
' sources: invoice detail rows and point-of-sale receipt detail rows. The totals are written into
' the LPENJUALANTERLARIS table, and the report layout is then shown with header parameters built
' from the filter fields. The other handlers fill the filter fields, either through lookup prompts
' or through Enter-key navigation between fields. Each code field refreshes its matching name
' label whenever the code changes, and those labels feed the report header.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Public Class frmLapPenjualanTerlaris2

    Private Sub frmLapPenjualanTerlaris2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from any control.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapPenjualanTerlaris2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default range runs from the first day of the current month to now. The query
        ' compares DATE(A.TGL), so the whole of today counts.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The store controls start hidden and are shown only when bAdaToko is set. This keeps the
        ' store filter and its Enter-key stop out of the way when it is not used.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtJumlah.Focus()

    End Sub

    Private Sub frmLapPenjualanTerlaris2_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' The table is emptied first so that the INSERT below holds only this run's rows and
        ' nothing from an earlier run.
        sSQL = "DELETE FROM LPENJUALANTERLARIS" & vbCrLf
        ExecuteSQL(sSQL)
        sSQL = "INSERT INTO LPENJUALANTERLARIS(KLP,KODE,NAMA,QTY,STN,HJUAL,MIN_JUAL)" & vbCrLf
        ' The outer query sums again over the UNION ALL. An item sold both by invoice and by
        ' receipt comes out of the two branches as two rows, and this merges them into one total.
        sSQL = sSQL & "SELECT T.KLP,T.KODE,T.NAMA,SUM(T.QTY) AS QTY,T.SATUAN,T.JUAL,T.MIN_JUAL FROM(" & vbCrLf
        sSQL = sSQL & "SELECT B.KLP,B.KODE,B.NAMA,SUM(B.QTY) AS QTY,C.SATUAN,C.JUAL,C.MIN_JUAL FROM TJUALA A " & vbCrLf
        sSQL = sSQL & "INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL = sSQL & "INNER JOIN MBARANG C ON B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
        ' BETWEEN is inclusive at both ends, and DATE() drops the time part of TGL. A range of 01
        ' to 15 therefore takes every sale made on the 15th.
        sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        ' There are three customer cases. With only the from code set, for example "C001" and "",
        ' the filter is equality. With both codes empty there is no filter. Any other combination,
        ' including "" and "C050", becomes BETWEEN on both texts.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL = sSQL & "AND A.PELANGGAN = '" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            ' Tidak ada kriteria terfilter
        Else
            sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "' " & vbCrLf
        End If

        ' Salesman, customer and store filters apply only to the invoice branch. Point-of-sale
        ' receipts below are filtered by date and warehouse only.
        If txtSalesman.Text <> "" Then sSQL = sSQL & "AND A.SALESMAN = '" & MySqlHelper.EscapeString(txtSalesman.Text) & "'" & vbCrLf
        ' The store filter needs bAdaToko as well as text, so text left in the hidden txtToko does
        ' not narrow the query.
        If bAdaToko And txtToko.Text <> "" Then sSQL = sSQL & "AND A.CABANG = '" & MySqlHelper.EscapeString(txtToko.Text) & "'" & vbCrLf
        ' The warehouse filter tests the detail row's GD column. It is repeated in the receipt
        ' branch, so it narrows both sources.
        If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD = '" & MySqlHelper.EscapeString(txtGD.Text) & "'" & vbCrLf

        ' Grouping also on the unit and price columns from MBARANG keeps one row per item and
        ' carries those values into the result table.
        sSQL = sSQL & "GROUP BY B.KLP,B.KODE,B.NAMA,C.SATUAN,C.JUAL,C.MIN_JUAL" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT B.KLP,B.KODE,B.NAMA,SUM(B.QTY) AS QTY,C.SATUAN,C.JUAL,C.MIN_JUAL FROM TPOSA A " & vbCrLf
        sSQL = sSQL & "INNER JOIN TPOSB B ON A.INV=B.INV " & vbCrLf
        sSQL = sSQL & "INNER JOIN MBarang C ON B.KLP=C.KLP AND B.KODE=C.KODE " & vbCrLf
        sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        If txtGD.Text <> "" Then sSQL = sSQL & "AND B.GD = '" & MySqlHelper.EscapeString(txtGD.Text) & "'" & vbCrLf

        sSQL = sSQL & "GROUP BY B.KLP,B.KODE,B.NAMA,C.SATUAN,C.JUAL,C.MIN_JUAL" & vbCrLf
        sSQL = sSQL & ") T" & vbCrLf
        ' Items are sorted by total quantity, descending, before the limit, so the LIMIT keeps the
        ' top N. A txtJumlah of 10 gives "LIMIT 10", and 0 or less keeps every item.
        sSQL = sSQL & "GROUP BY T.KLP,T.KODE,T.NAMA,T.SATUAN,T.JUAL,T.MIN_JUAL ORDER BY SUM(T.QTY) DESC " & IIf(txtJumlah.Value > 0, "LIMIT " & txtJumlah.Value & "", "") & vbCrLf

        ExecuteSQL(sSQL)

        ' The four parameters are the ranking caption (for example "10 " plus the upper-cased
        ' label, or "SEMUA BARANG" when there is no limit), the dates in dd/MM/yyyy, the company
        ' name read from MSYSTEM, and a combined warehouse, salesman and customer line. The
        ' salesman line is included only when a salesman code is set.
        ShowReportRibbon(Application.StartupPath + "\Report\LPenjualanTerlaris.repx", "", _
                         {"Terlaris", "RangeTgl", "NamaPerusahaan", "sGD"}, _
                         {IIf(txtJumlah.Value > 0, txtJumlah.Value & " " & LabelControl1.Text.ToUpper, "SEMUA BARANG"), Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, IIf(txtGD.Text = "", "Semua Gudang", "Gudang : " & txtGD.Text & " - " & txtNamaGD.Text) & IIf(txtSalesman.Text <> "", vbCrLf & "Salesman : " & txtNamaSalesman.Text & "", "") & vbCrLf & "Pelanggan : " & txtNamaPelanggan_d.Text & " s.d " & txtNamaPelanggan_s.Text}, _
                         "Print Penjualan Terlaris", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtJumlah_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJumlah.KeyDown
        ' Enter moves from the count field to the start date, then to the end date.
        If e.KeyCode = Keys.Enter Then dtTgl_d.Focus()
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then dtTgl_s.Focus()
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        ' On a single line the Else belongs to the inner If. With Enter and no store, the report
        ' runs at once. Keys other than Enter do nothing.
        If e.KeyCode = Keys.Enter Then If bAdaToko = True Then txtToko.Focus() Else SimpleButton1.PerformClick()
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The lookup lists branch rows plus the company's own row from MSystem, so the company
        ' itself can be picked as a store. Index 1 of sValues lines up with KODE, the second
        ' column selected.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If

    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty store field opens the lookup instead of running the report. Once a
            ' code is present, Enter runs it.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses whose TIPE is '1' are excluded. A null TIPE is read as '0', so such
        ' warehouses stay in the list.
        If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Daftar Gudang", "Kode"}, True, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD.Text = sValues(1)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter from the warehouse field goes to the store field when stores are in use.
            ' Otherwise it runs the report.
            If bAdaToko = True Then txtToko.Focus() Else SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT NAMA,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", {"Daftar Gudang", "Kode"}, True, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' The name is looked up again on every edit, so typing a code by hand also fills the
        ' label. The code is escaped because it sits inside a quoted literal.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Fills the store name shown beside the code. The report header does not use it.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        ' The salesman name filled here is what the report header shows. The code itself is what
        ' filters the query.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the salesman field moves on to the warehouse field.
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", "MSALESMAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves from the first customer code to the second.
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter here sends focus back to the first customer field, so Enter only moves between
            ' the two customer fields.
            txtPelanggan_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Both customer name labels appear in the report header as "name s.d name", even when a
        ' code is empty.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub dtTgl_s_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl_s.EditValueChanged

    End Sub
End Class
