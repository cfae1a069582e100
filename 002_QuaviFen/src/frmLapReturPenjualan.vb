' Builds a filtered preview of the sales-return report from the form's criteria boxes. Lookup
' prompts and code-to-name handlers fill those boxes, and the Enter key moves focus from box to
' box until the preview runs. SimpleButton1_Click turns the boxes into a bracketed-field filter
' for the report. When the serial-number option is on, it first calls CreateSN, which rebuilds the
' same criteria as a MySQL WHERE clause and runs a stored procedure for each matching return
' invoice. Both builders read the same controls, so a new criterion has to be added to both to
' keep the report and the serial-number data matching.
Imports BELREVEX

Public Class frmLapReturPenjualan

    ''' <summary>
    ''' Escapes text for a MySQL string literal by doubling backslashes and then single quotes, so
    ''' O'Neil\A becomes O''Neil\\A. Nothing becomes "", so callers can concatenate the result
    ''' without a null check. It is used for every string that goes straight to the database.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Doubles only single quotes, for the report filter string rather than for MySQL. Backslashes
    ''' pass through unchanged, so O'Neil\A becomes O''Neil\A. Nothing becomes "".
    ''' </summary>
    Private Function FilterText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds the report filter one clause at a time, optionally runs CreateSN, and then opens the
    ''' preview. Every clause after the date clause begins with AND, so the date clause chosen by
    ''' cboKriteria is the one the rest attach to.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim SQLKriteria As String = ""

        ' Index 0 filters on TGL and index 1 on JTGL, the field the label handler calls due date.
        ' The end date gets 23:59:59 so that later times on the last day stay inside the range:
        ' choosing 1 to 15 March covers everything up to 15 March 23:59:59. Dates sit between #
        ' marks in yyyy-MM-dd form.
        If cboKriteria.SelectedIndex = 0 Then SQLKriteria += " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        If cboKriteria.SelectedIndex = 1 Then SQLKriteria += " [JTGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#)"

        ' PELANGGAN is compared with the customer names in txtNamaPelanggan_d/_s, which the
        ' EditValueChanged lookups fill, not with the typed codes. A start alone gives an exact
        ' match and two blanks add nothing. Any other case, including a blank start with an end,
        ' becomes an inclusive range, so "" to "M" keeps every name up to "M".
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            SQLKriteria += "AND [PELANGGAN] = '" & FilterText(txtNamaPelanggan_d.Text) & "' "
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            SQLKriteria += "AND ([PELANGGAN] >= '" & FilterText(txtNamaPelanggan_d.Text) & "' AND [PELANGGAN] <= '" & FilterText(txtNamaPelanggan_s.Text) & "') "
        End If

        ' The code box decides whether this clause applies, but the match is made on the looked-up
        ' name in txtNamaSalesman.
        If txtSalesman.Text <> "" Then
            SQLKriteria += " AND [SALESMAN] = '" & FilterText(txtNamaSalesman.Text) & "' "
        End If

        ' Unlike the customer filter, a start invoice alone is open-ended here: a start of R001
        ' keeps R001 and every number that sorts after it.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            SQLKriteria += " AND [NO_FAKTUR]>='" & FilterText(txtFaktur_d.Text) & "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            SQLKriteria += " AND ([NO_FAKTUR]>='" & FilterText(txtFaktur_d.Text) & "' AND [NO_FAKTUR]<='" & FilterText(txtFaktur_s.Text) & "') "
        End If

        If txtKodeBarang.Text <> "" Then
            ' With an item code, the group and the code must both match. The item prompt fills
            ' both boxes from the same row.
            SQLKriteria += " AND [KLP] = '" & FilterText(txtKlpBarang.Text) & "' AND [KODE] = '" & FilterText(txtKodeBarang.Text) & "' "
        Else
            'Jika Inisial Masih Duplicate / Kembar
            If txtKlpBarang.Text <> "" Then
                ' Without an item code, the chosen group is widened to every group whose INISIAL
                ' begins with that group's INISIAL. For example, matching groups A1 and A2 give "
                ' AND [KLP] IN ( 'A1','A2')". If no rows are found, no group clause is added.
                Dim cIns As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim ds As New DataSet
                ds = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(cIns) & "%'")
                If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                    SQLKriteria += " AND [KLP] IN ( "
                    For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                        SQLKriteria += "'" & FilterText(ds.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString) & "'"
                        ' Puts a comma after each code except the last, so the list never ends
                        ' with a comma.
                        If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then SQLKriteria += ","
                    Next
                    SQLKriteria += ")"
                End If
            End If
        End If

        ' For a start P/N alone, a % makes it a LIKE pattern and anything else is an exact match.
        ' In the other branch, a start with % is still a LIKE pattern and the end is ignored;
        ' otherwise start and end go into BETWEEN. A blank start with a filled end also reaches
        ' that branch.
        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            If txtPN_d.Text.Contains("%") Then
                SQLKriteria += " AND [PN] LIKE '" & FilterText(txtPN_d.Text) & "' "
            Else
                SQLKriteria += " AND [PN]='" & FilterText(txtPN_d.Text) & "' "
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
        Else
            If txtPN_d.Text.Contains("%") Then
                SQLKriteria += " AND [PN] LIKE '" & FilterText(txtPN_d.Text) & "' "
            Else
                SQLKriteria += " AND [PN] BETWEEN ('" & FilterText(txtPN_d.Text) & "', '" & FilterText(txtPN_s.Text) & "') " & vbCrLf
            End If
        End If

        ' GD holds the warehouse code that the prompt puts in txtGD, so the code is matched
        ' directly.
        If txtGD.Text <> "" Then SQLKriteria += " AND [GD] = '" & FilterText(txtGD.Text) & "' "

        ' Index 1 keeps only lines whose price is zero; any other index adds no price clause.
        If cboHargaNol.SelectedIndex = 1 Then SQLKriteria += " AND [HARGA] = 0 "

        ' Only the start reference decides whether this filter applies. A start reference alone
        ' gives an exact match.
        If txtRef.Text <> "" Then
            SQLKriteria += " AND [REF] BETWEEN ('" & FilterText(txtRef.Text) & "', '" & FilterText(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "') "
        End If
        ' The report's rows carry no branch, so the branch's return numbers are listed.
        If bAdaToko And txtToko.Text <> "" Then SQLKriteria += FilterFakturCabang("TRETURJUALA", txtToko.Text)

        ' Runs before the report is opened so the serial-number data exists when the report reads
        ' it. CreateSN shows its own errors, and the preview still opens.
        If cboSN.SelectedIndex = 1 Then CreateSN()

        ' bnStr and bnIsi are parallel arrays: the name at index i receives the value at index i,
        ' so both must grow together. The range is shown as dd/MM/yyyy, and the company name is
        ' read from MSYSTEM.
        Dim bnStr() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim bnIsi() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The filter string goes with the layout file from the program's Report folder. The
        ' serial-number flag passed here is False only when cboSN is at index 0.
        ShowReportRibbon(Application.StartupPath & "\Report\LReturPenjualan.repx", SQLKriteria, bnStr, bnIsi, "Print Retur Penjualan", False, IIf(cboSN.SelectedIndex = 0, False, True), _
                         "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Repeats the preview filters in MySQL syntax against qry_freturjual, then calls
    ''' sp_createSNRETURJUAL once for each matching invoice. Any exception is shown, and the
    ''' preview still runs.
    ''' </summary>
    Private Sub CreateSN()
        Try
            Dim SQLKriteria As String = ""
            ' DATE() strips the time from TGL/JTGL, so the end day needs no 23:59:59 here. This
            ' date clause holds the only WHERE, and every later clause begins with AND.
            If cboKriteria.SelectedIndex = 0 Then SQLKriteria &= "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            If cboKriteria.SelectedIndex = 1 Then SQLKriteria += "WHERE DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' "

            ' Customer, salesman and invoice follow the same rules as the report filter. SqlText
            ' is used here because the text goes to MySQL.
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                SQLKriteria += "AND PELANGGAN = '" & SqlText(txtNamaPelanggan_d.Text) & "' "
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
            Else
                SQLKriteria += "AND (PELANGGAN >= '" & SqlText(txtNamaPelanggan_d.Text) & "' AND PELANGGAN <= '" & SqlText(txtNamaPelanggan_s.Text) & "') "
            End If

            If txtSalesman.Text <> "" Then
                SQLKriteria += " AND SALESMAN = '" & SqlText(txtNamaSalesman.Text) & "' "
            End If

            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                SQLKriteria += " AND NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' "
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            Else
                SQLKriteria += " AND (NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' AND NO_FAKTUR<='" & SqlText(txtFaktur_s.Text) & "') "
            End If

            If txtKodeBarang.Text <> "" Then
                SQLKriteria += " AND KLP = '" & SqlText(txtKlpBarang.Text) & "' AND KODE = '" & SqlText(txtKodeBarang.Text) & "' "
            Else
                'Jika Inisial Masih Duplicate / Kembar
                If txtKlpBarang.Text <> "" Then
                    ' The group is widened by INISIAL in the same way as in the report filter, so
                    ' both lists agree.
                    Dim cIns As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                    Dim ds As New DataSet
                    ds = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(cIns) & "%'")
                    If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                        SQLKriteria += " AND KLP IN ( "
                        For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                            SQLKriteria += "'" & SqlText(ds.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString) & "'"
                            If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then SQLKriteria += ","
                        Next
                        SQLKriteria += ")"
                    End If
                End If
            End If

            ' As in the report filter, a start P/N with "%" is a LIKE pattern and a start alone is
            ' an exact match. Start and end go into BETWEEN when both are given.
            If txtPN_d.Text <> "" Then
                ' This differs from the report side: a start containing % is a LIKE pattern
                ' whether or not an end is given, and a blank start adds no P/N clause even when
                ' the end box is filled.
                If txtPN_d.Text.Contains("%") Then
                    SQLKriteria += " AND PN LIKE '" & SqlText(txtPN_d.Text) & "' "
                ElseIf txtPN_s.Text = "" Then
                    SQLKriteria += " AND PN = '" & SqlText(txtPN_d.Text) & "' "
                Else
                    SQLKriteria += " And PN BETWEEN '" & SqlText(txtPN_d.Text) & "' AND '" & SqlText(txtPN_s.Text) & "' " & vbCrLf
                End If
            End If

            If txtGD.Text <> "" Then SQLKriteria += " AND GD = '" & SqlText(txtGD.Text) & "' "

            If cboHargaNol.SelectedIndex = 1 Then
                SQLKriteria += " AND HARGA = 0 "
            End If

            If txtRef.Text <> "" Then
                SQLKriteria += " AND REF BETWEEN '" & SqlText(txtRef.Text) & "' AND '" & SqlText(If(txtRef_s.Text = "", txtRef.Text, txtRef_s.Text)) & "' "
            End If
            ' The branch filter is written inline as a subquery on TRETURJUALA.CABANG; the report
            ' side gets its clause from FilterFakturCabang instead.
            If bAdaToko And txtToko.Text <> "" Then
                SQLKriteria += " AND NO_FAKTUR IN (SELECT NO_FAKTUR FROM TRETURJUALA WHERE CABANG='" & SqlText(txtToko.Text) & "') "
            End If

            Dim ds1 As New DataSet
            ' GROUP BY NO_FAKTUR reduces the matching lines to one row per invoice, so the
            ' procedure runs once for each invoice. The query is also left in the shared
            ' CELLULAR.sSQL.
            CELLULAR.sSQL = "SELECT NO_FAKTUR FROM qry_freturjual " & SQLKriteria & " GROUP BY NO_FAKTUR"
            ds1 = CELLULAR.GetDataSet("RETUR", CELLULAR.sSQL)
            If ds1.Tables("RETUR").Rows.Count > 0 Then
                For i As Integer = 0 To ds1.Tables("RETUR").Rows.Count - 1
                    ' Each invoice is a separate call. An exception stops the loop and goes to the
                    ' Catch, and calls that already ran are not undone.
                    CELLULAR.ExecuteSQL("call sp_createSNRETURJUAL('" & SqlText(ds1.Tables("RETUR").Rows(i).Item("NO_FAKTUR").ToString) & "','N')")
                Next
            End If


        Catch ex As Exception
            ' The error is only shown; the caller goes on and opens the preview.
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frmLapReturPenjualan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Key code 27 is Escape.
        If e.KeyCode = 27 Then Me.Close()
    End Sub

    Private Sub frmLapReturPenjualan_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Both buttons take their icons from the main form's toolbar image list.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to now; opening the form
        ' on 20 May gives 1 May to 20 May.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The branch controls are hidden first and shown only when bAdaToko is set. Both filter
        ' builders check the same flag before using txtToko.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko = True Then lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True

        ' Focus starts at the first customer box. From there Enter steps through customer,
        ' salesman, invoice, criterion, dates, group, item, warehouse, serial-number option and
        ' zero-price option.
        txtPelanggan_d.Focus()


    End Sub

    Private Sub frmLapReturPenjualan_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub


    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' sValues(1) matches KODE, the second selected column, so the box gets the code and its
    ''' EditValueChanged handler fills in the name.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                          "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_d.Text = sValues(1)

    End Sub

    ''' <summary>
    ''' Enter moves to the end customer box, and F1 opens the same prompt as the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = 13 Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                          "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                          "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_s.Text = sValues(1)

    End Sub

    ''' <summary>
    ''' Enter moves on to the salesman box.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = 13 Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                          "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtPelanggan_s.Text = sValues(1)
        End If
    End Sub


    ''' <summary>
    ''' The salesman prompt has the same column layout, so the code is again at index 1.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", _
                          "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtSalesman.Text = sValues(1)
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = 13 Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE,AL1 FROM MSALESMAN", _
                          "MSALESMAN", New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Lists return headers with the customer name, newest first. With bAdaToko set, only rows
        ' whose TOKO equals sToko are listed. sValues(0) is NO_FAKTUR.
        If ShowPrompt("Prompt Faktur", _
           "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                          "TRETURJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                          IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                          New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)

    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = 13 Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", _
                "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                "TRETURJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", _
           "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                          "TRETURJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                          IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                          New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = 13 Then
            ' Enter on the end invoice moves to the date-criterion combo, which then leads to the
            ' dates.
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", _
                "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TRETURJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                "TRETURJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, _
                IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, _
                New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = 13 Then dtTgl_s.Focus()
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        ' From the end date, Enter moves to the group box, so this chain skips the P/N boxes.
        If e.KeyCode = 13 Then txtKlpBarang.Focus()
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses with TIPE '1' are left out. IFNULL treats a missing TIPE as '0', so those
        ' warehouses stay in the list.
        If ShowPrompt("Prompts Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
            New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, _
            New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the warehouse moves to the serial-number option.
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", "MGUDANG", _
                New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, New Integer() {100, 230}, _
                New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtGD.Text = sValues(0)
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Shows the warehouse name beside the code; the filters read the code itself.
        txtNamaGD.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = 13 Then cboHargaNol.Focus()
    End Sub

    Private Sub cboHargaNol_KeyDown(sender As Object, e As KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = 13 Then
            ' Without branches, Enter on the zero-price option runs the preview straight away;
            ' with branches, focus goes to the branch box first.
            If bAdaToko = True Then txtToko.Focus() Else SimpleButton1.PerformClick()
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' Lists the MCABANG branches, and UNION ALL adds the company's own row from MSystem.
        ' sValues(1) is the code column.
        If ShowPrompt("Prompts Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", _
                         "MCABANG", New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                          New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", _
                         "MCABANG", New String() {"Nama", "Kode", "Alamat"}, _
                          False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                          New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch box opens the prompt instead of running the preview; once a
            ' code is present, Enter runs the preview.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompts Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", _
                             "MCABANG", New String() {"Nama", "Kode", "Alamat"}, _
                              False, New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                              New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = 13 Then dtTgl_d.Focus()
    End Sub

    Private Sub cboKriteria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboKriteria.SelectedIndexChanged
        ' The label follows the combo so that it names the date field the filter will use.
        If cboKriteria.SelectedIndex = 0 Then LabelControl6.Text = "Tanggal :" Else LabelControl6.Text = "Jatuh Tempo :"
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' These lookups do more than display: the customer and salesman filters read the name
        ' boxes they fill.
        txtNamaPelanggan_d.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = CELLULAR.GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the group name; the filters use the group code.
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompts Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", _
                          "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, _
                          False, New String() {"KODE"}, New Integer() {100, 100, 300}, _
                          New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", _
                          "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, _
                          False, New String() {"KODE"}, New Integer() {100, 100, 300}, _
                          New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' One pick fills group, code and name, and indices 2, 3 and 0 match KLP, KODE and NAMA in
        ' the SELECT. This keeps the group and code pair consistent for the item filter.
        If ShowPrompt("Prompts Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", _
                          "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                          False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                          New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", _
                                  "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                                  False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, _
                                  New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        ' Only the PN column is copied. A % typed by hand into the start box turns the filter into
        ' a pattern match.
        If ShowPrompt("Prompts PN", "SELECT PN,KLP,KODE FROM MBARANG", _
                       "MBARANG", New String() {"PN", "Kelompok", "Kode"}, _
                       False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                       New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the start P/N moves to the end P/N.
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts PN", "SELECT PN,KLP,KODE FROM MBARANG", _
                           "MBARANG", New String() {"PN", "Kelompok", "Kode"}, _
                           False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                           New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompts PN", "SELECT PN,KLP,KODE FROM MBARANG", _
                       "MBARANG", New String() {"PN", "Kelompok", "Kode"}, _
                       False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                       New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the end P/N goes to the group box and joins the main chain.
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompts PN", "SELECT PN,KLP,KODE FROM MBARANG", _
                           "MBARANG", New String() {"PN", "Kelompok", "Kode"}, _
                           False, New String() {"PN"}, New Integer() {200, 100, 120}, _
                           New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged

    End Sub
End Class
