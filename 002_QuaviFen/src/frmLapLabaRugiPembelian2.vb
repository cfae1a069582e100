' Builds a per-serial-number profit report for purchases by filling the LLABARUGIBELI table and
' then opening a report. CreateTempTable clears that table and selects purchased serials that
' match the form's date, supplier, invoice, warehouse and item filters. For each serial it finds
' the next sale of the same serial, works out cost and profit, and inserts one row. SimpleButton1
' runs this fill and then shows LLabaRugiPembelian2.repx with the date range and company name. The
' other handlers fill the filter boxes through lookup prompts (button or F1), show names for the
' chosen codes and move focus on Enter.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Public Class frmLapLabaRugiPembelian2
    ''' <summary>
    ''' Returns the text escaped by MySqlHelper.EscapeString so it can be placed between the single
    ''' quotes that the callers add around it in their concatenated SQL.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Rebuilds LLABARUGIBELI from scratch, writing one row for each purchased serial that passes
    ''' the filters. It throws to the caller on any failure after closing frmProgress.
    ''' </summary>
    Private Sub CreateTempTable()
        Try
            ' Clears the previous run first, so each print replaces all earlier rows instead of
            ' adding to them.
            ExecuteSQL("DELETE FROM LLABARUGIBELI")

            ' One result row per serial (TBELIC), joined to its purchase line (TBELIB), invoice
            ' header (TBELIA) and supplier. Because these are inner joins, invoices whose supplier
            ' code is missing from MSUPPLIER are dropped.
            sSQL = "SELECT B.NAMA,B.KLP,B.KODE,C.SN,A.NO_FAKTUR,A.TGL,B.HARGA,A.SUPP,MSUPPLIER.NAMA AS NSUPPLIER,C.INPOS " &
                "FROM TBELIA A INNER JOIN MSUPPLIER ON A.SUPP=MSUPPLIER.KODE INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
            ' DATE() removes the time part and BETWEEN includes both ends, so every purchase on
            ' the end day itself is counted.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf

            ' Supplier filter cases: only the start filled ("S01") gives SUPP = 'S01'; both empty
            ' adds nothing; any other combination gives a range. For example, start empty and end
            ' "S09" gives SUPP >= '' AND SUPP <= 'S09'.
            If (Me.txtSupp_d.Text <> "" And Me.txtSupp_s.Text = "") Then
                sSQL = sSQL & "AND A.SUPP = '" & SqlStr(Me.txtSupp_d.Text) & "' "
            ElseIf (Me.txtSupp_d.Text = "" And Me.txtSupp_s.Text = "") Then
            Else
                sSQL = sSQL & "AND (A.SUPP >= '" & SqlStr(Me.txtSupp_d.Text) & "' AND A.SUPP <= '" & SqlStr(Me.txtSupp_s.Text) & "') "
            End If
            ' Unlike the supplier filter, an invoice start with an empty end is open-ended
            ' (NO_FAKTUR >= start), not an exact match. Both empty adds no condition.
            If (Me.txtFaktur_d.Text <> "" And Me.txtFaktur_s.Text = "") Then
                sSQL = sSQL & " AND A.NO_FAKTUR >='" & SqlStr(Me.txtFaktur_d.Text) & "' "
            ElseIf (Me.txtFaktur_d.Text = "" And Me.txtFaktur_s.Text = "") Then
            Else
                sSQL = sSQL & " AND (A.NO_FAKTUR >='" & SqlStr(Me.txtFaktur_d.Text) & "' AND A.NO_FAKTUR <='" & SqlStr(Me.txtFaktur_s.Text) & "') "
            End If
            ' The warehouse is tested on the purchase line (B.GD), not on the invoice header.
            If (Me.txtGD.Text <> "") Then
                sSQL = sSQL & "AND B.GD='" & SqlStr(Me.txtGD.Text) & "' " & vbCrLf
            End If
            ' An item code takes priority over the group-only filter and is always paired with the
            ' group box. A code entered with an empty group therefore requires KLP = ''.
            If (Me.txtKodeBarang.Text <> "") Then
                sSQL = sSQL & "AND B.KLP='" & SqlStr(Me.txtKlpBarang.Text) & "' AND B.KODE='" & SqlStr(Me.txtKodeBarang.Text) & "' " & vbCrLf
            ElseIf (Me.txtKlpBarang.Text <> "") Then
                ' INISIAL is read before the validity check, so it is fetched even for a group
                ' code that the check then rejects.
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                If Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'") Then
                    sSQL = sSQL & "AND B.KLP='" & SqlStr(txtKlpBarang.Text) & "'" & vbCrLf
                Else
                    ' A valid group widens to every group whose INISIAL starts with this group's
                    ' INISIAL. For example, INISIAL "HP" matches groups "HP" and "HPX". If the
                    ' INISIAL is empty, the pattern is just '%'.
                    sSQL = sSQL & "AND B.KLP IN (SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(sInisial) & "%')" & vbCrLf
                End If
            End If
            Dim ds As New DataSet
            ds = GetDataSet("TBELI", sSQL)
            ' With no matching purchases the progress form never opens and the table is left
            ' empty.
            If ds.Tables("TBELI").Rows.Count > 0 Then
                frmProgress.Show()
                frmProgress.Text = "Check Imei Pembelian :"
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Properties.Minimum = 0
                ' The maximum equals the row count, and each row performs one step of 1, so the
                ' bar reaches 100% on the last row.
                frmProgress.PB.Properties.Maximum = ds.Tables("TBELI").Rows.Count
                frmProgress.PB.Properties.PercentView = True
                For j As Integer = 0 To ds.Tables("TBELI").Rows.Count - 1
                    Dim sNamaBrg As String = ds.Tables("TBELI").Rows(j)("NAMA").ToString
                    Dim sKelompokBrg As String = ds.Tables("TBELI").Rows(j)("KLP").ToString
                    Dim sKode As String = ds.Tables("TBELI").Rows(j)("KODE").ToString
                    Dim sSN As String = ds.Tables("TBELI").Rows(j)("SN").ToString
                    Dim sNoFaktur As String = ds.Tables("TBELI").Rows(j)("NO_FAKTUR").ToString
                    ' The purchase date is stored as dd/MM/yyyy text, a different format from the
                    ' yyyy/MM/dd used in the filter above.
                    Dim sTgl As String = CDate(ds.Tables("TBELI").Rows(j)("TGL")).ToString("dd/MM/yyyy")
                    Dim sHarga As Double = CDbl(ds.Tables("TBELI").Rows(j)("HARGA"))
                    Dim sSupplier As String = ds.Tables("TBELI").Rows(j)("SUPP").ToString
                    Dim sNSupplier As String = ds.Tables("TBELI").Rows(j)("NSUPPLIER").ToString
                    Dim sPos As String = ds.Tables("TBELI").Rows(j)("INPOS").ToString

                    ' These defaults are what an unsold serial keeps: sale invoice "-", empty sale
                    ' date and customer, and sale price 0.
                    Dim sFObat As String = "-" : Dim sTglJual As String = "" : Dim dHargaJual As Double = 0
                    Dim sPelanggan As String = "" : Dim sNamaPelanggan As String = ""
                    ' KG and KOTAK come from the item master for each row. If the lookup yields a
                    ' value that CDbl cannot convert, the exception ends the whole run through the
                    ' Catch.
                    Dim dbKG As Double = CDbl(GetFieldValue("MBARANG", "KLP='" & SqlStr(sKelompokBrg) & "' AND KODE='" & SqlStr(sKode) & "'", "KG", ""))
                    Dim dbKotak As Double = CDbl(GetFieldValue("MBARANG", "KLP='" & SqlStr(sKelompokBrg) & "' AND KODE='" & SqlStr(sKode) & "'", "KOTAK", ""))

                    Dim dbPokok As Double = 0 : Dim dbLaba As Double = 0
                    ' Finds the sale of this serial that follows this purchase. It takes rows
                    ' whose INPOS is greater than the purchase's INPOS, in ascending order, and
                    ' keeps only the first. A serial bought and sold twice is therefore paired
                    ' purchase-to-next-sale.
                    sSQL = "SELECT A.NO_FAKTUR,A.TGL,B.HARGA,A.PELANGGAN,MPELANGGAN.NAMA AS NPELANGGAN FROM TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG " & vbCrLf
                    sSQL = sSQL & "WHERE C.SN='" & SqlStr(sSN) & "' AND C.INPOS>'" & SqlStr(sPos) & "' ORDER BY C.INPOS LIMIT 1"
                    Dim dsJual As New DataSet
                    dsJual = GetDataSet("TJUAL", sSQL)
                    If dsJual.Tables("TJUAL").Rows.Count > 0 Then
                        sFObat = dsJual.Tables("TJUAL").Rows(0)("NO_FAKTUR").ToString

                        sTglJual = CDate(dsJual.Tables("TJUAL").Rows(0)("TGL")).ToString("dd/MM/yyyy")

                        dHargaJual = CDbl(dsJual.Tables("TJUAL").Rows(0)("HARGA"))

                        sPelanggan = dsJual.Tables("TJUAL").Rows(0)("PELANGGAN").ToString
                        sNamaPelanggan = dsJual.Tables("TJUAL").Rows(0)("NPELANGGAN").ToString

                        ' Cost is the purchase price minus KG and KOTAK, and profit is the sale
                        ' price minus that cost. Example: purchase 1,000,000, KG 20,000 and KOTAK
                        ' 5,000 give a cost of 975,000. A sale at 1,100,000 then gives a profit of
                        ' 125,000.
                        dbPokok = sHarga - dbKG - dbKotak
                        dbLaba = dHargaJual - dbPokok
                    Else
                        ' Unsold serials get zero cost and zero profit, even though KG and KOTAK
                        ' are still stored in their own columns.
                        dbPokok = 0 : dbLaba = 0
                    End If
                    ' The insert happens whether or not a sale was found, so every selected serial
                    ' appears in the report, sold or not.
                    sSQL = "INSERT INTO LLABARUGIBELI(NAMA,KLP,KODE,SN,FBELI,TGL_BELI,HBELI,SUPPLIER,NSUPPLIER,FJUAL,TGL_JUAL,HJUAL,PELANGGAN,NPELANGGAN,KG,KOTAK,TOTAL_POKOK,LABA) VALUES (" & vbCrLf
                    sSQL = sSQL & "'" & SqlStr(sNamaBrg) & "','" & SqlStr(sKelompokBrg) & "','" & SqlStr(sKode) & "','" & SqlStr(sSN) & "','" & SqlStr(sNoFaktur) & "','" & sTgl & "','" & CStr(sHarga) & "','" & SqlStr(sSupplier) & "','" & SqlStr(sNSupplier) & "','" & SqlStr(sFObat) & "','" & sTglJual & "','" & CStr(dHargaJual) & "','" & SqlStr(sPelanggan) & "','" & SqlStr(sNamaPelanggan) & "','" & CStr(dbKG) & "','" & CStr(dbKotak) & "','" & CStr(dbPokok) & "','" & CStr(dbLaba) & "')"
                    ExecuteSQL(sSQL)

                    ' The label counts down. With 50 rows it shows "50. <SN>" for the first row
                    ' and "1. <SN>" for the last.
                    frmProgress.lblInfo.Text = ds.Tables("TBELI").Rows.Count - j & ". " & sSN
                    frmProgress.lblInfo.Update()
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' The progress form is closed before rethrowing, so the caller only has to report the
            ' error. Rows inserted before the failure stay in the table.
            frmProgress.Close()
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Escape closes the form.
    ''' </summary>
    Private Sub frmLapLabaRugiPembelian2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapLabaRugiPembelian2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    ''' <summary>
    ''' Fills the table first and opens the report only if the fill succeeded. On failure it shows
    ''' the message and returns without printing.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sDefault As String = ""
        ' frmProgress2 is opened before the fill and is closed here only on the error path.
        frmProgress2.Show()
        Try
            CreateTempTable()
        Catch ex As Exception
            frmProgress2.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Print Laba/Rugi Pembelian 2")
            Exit Sub
        End Try

        ' Fields and Values are paired by index, so entry 0 is the date range text and entry 1 is
        ' the company name.
        Dim Fields(1) As String, Values(1) As String
        Fields(0) = "RangeTgl"
        Values(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        Fields(1) = "NamaPerusahaan"
        ' The empty condition reads NAMA_PERUSAHAAN from MSYSTEM without a filter.
        Values(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ShowReportRibbon(Application.StartupPath & "\Report\LLabaRugiPembelian2.repx", sDefault, Fields, Values, "Print Laba/Rugi Pembelian 2",
                         False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' The warehouse prompt hides warehouses whose TIPE is '1'. IFNULL treats a NULL TIPE as
        ' '0', so those rows are still listed.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG",
                      {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus through the filters in this order: supplier start, supplier end,
            ' invoice start, invoice end, warehouse, item group, then item code.
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG",
                          {"Kode", "Daftar Gudang"}, True, {"KODE"}, {100, 230}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Refreshes the displayed warehouse name whenever the code changes, including when a
        ' prompt fills it.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(Me.txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG",
                      {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtKlpBarang.Text = sValues(0)
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Enter on an empty or unrecognised group opens the prompt instead of moving on. Only
            ' a valid group moves focus to the item code.
            If txtKlpBarang.Text = "" Or Not bValidFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'") Then
                If (ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG",
                               {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True},
                               enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True) Then txtKlpBarang.Text = sValues(0)
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf (e.KeyCode = Keys.F1) Then
            If (ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG",
                               {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True},
                               enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True) Then txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The item list is limited to the current group when one is entered. The selected values
        ' come back in column order: NAMA, PN, KLP, KODE.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(Me.txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(Me.txtKlpBarang.Text) & "'", "") & " ",
                "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True},
                enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' The group is set before the code, so the code's EditValueChanged lookup, which uses
            ' both boxes, already sees the new group.
            Me.txtKlpBarang.Text = sValues(2)
            Me.txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Enter on a valid group-and-code pair starts printing. An empty or unknown code opens
            ' the prompt instead.
            If txtKodeBarang.Text = "" Or Not bValidFieldValue("MBARANG", "KLP='" & SqlStr(txtKlpBarang.Text) & "' AND KODE='" & SqlStr(txtKodeBarang.Text) & "'") Then
                If (ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(Me.txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(Me.txtKlpBarang.Text) & "'", "") & " ",
                        "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True},
                        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True) Then
                    Me.txtKlpBarang.Text = sValues(2)
                    Me.txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If (ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(Me.txtKlpBarang.Text <> "", "WHERE KLP='" & SqlStr(Me.txtKlpBarang.Text) & "'", "") & " ",
                "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True},
                enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True) Then
                Me.txtKlpBarang.Text = sValues(2)
                Me.txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The name is looked up by group and code together, so changing only the group does not
        ' refresh it.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlStr(Me.txtKlpBarang.Text) & "' AND KODE='" & SqlStr(Me.txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Invoice choices are limited to the current date range. When bAdaToko is set they are
        ' also limited to the store in sToko.
        If ShowPrompt("Prompt Faktur",
            "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & IIf(Not bAdaToko, "", " AND A.TOKO='" & sToko & "' "),
                      "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur",
            "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & IIf(Not bAdaToko, "", " AND A.TOKO='" & sToko & "' "),
                          "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True},
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur",
            "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & IIf(Not bAdaToko, "", " AND A.TOKO='" & sToko & "' "),
                      "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur",
            "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & IIf(Not bAdaToko, "", " AND A.TOKO='" & sToko & "' "),
                          "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(Not bAdaToko, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True},
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur_d.EditValueChanged
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' The supplier columns are NAMA, KODE, AL1, so sValues(1) puts the code, not the name,
        ' into the box.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER",
                      {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtSupp_d.Text = sValues(1)
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER",
                          {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True},
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER",
                      {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtSupp_s.Text = sValues(1)
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' The supplier end field hands off to the invoice start field, continuing the Enter
            ' chain.
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER",
                          {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True},
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        ' Shows the supplier name for the end of the range whenever its code changes.
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub frmLapLabaRugiPembelian2_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Every activation puts focus back on the first filter, the supplier start field.
        txtSupp_d.Focus()
    End Sub
End Class
