' Builds a credit-note report from customer, voucher, date, payment-type and optional branch
' filters, plus up to three grouping choices. The print button refills the table
' LHutangDagangDetil through CreateTempTable and then opens the LNotaKredit layout with
' ShowReportRibbon. Each lookup box opens a ShowPrompt picker from its button or F1 and copies a
' code into the box. Its EditValueChanged handler then fetches the matching name into a partner
' box. Enter moves focus from customer to voucher, dates and payment type, then to the branch box
' or straight to printing. User text reaches SQL only through EscapeSql.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR

Public Class frmLapNotaKredit
#Region " Private Function & Sub "

    ''' <summary>
    ''' Doubles each backslash and single quote so the value can sit inside a quoted SQL literal
    ''' where a backslash also acts as an escape, and turns Nothing into an empty string. Example:
    ''' O'Neil\A becomes O''Neil\\A.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Fills LHutangDagangDetil with one row per credit note and payment pair, which the report
    ''' then reads. Errors are caught and shown, and the preview runs on whatever the table holds
    ''' at that point, which may be empty after the delete.
    ''' </summary>
    Private Sub CreateTempTable()
        Try
            Dim sGroup1, sGroup2, sGroup3, sSort1, sSort2, sSort3 As String

            ' ====== GROUP 1 ======
            sGroup1 = "''"
            ' Select Case True takes the first checked box in order, so if several are checked
            ' only the earliest counts. With none checked, the literal '' stays and every row
            ' shares one blank group.
            Select Case True
                Case CheckEdit0.Checked : sGroup1 = "A.NO_NOTA"
                Case CheckEdit1.Checked : sGroup1 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
                Case CheckEdit2.Checked : sGroup1 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit3.Checked : sGroup1 = "IFNULL(B.REF,'')"
                Case CheckEdit4.Checked : sGroup1 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit5.Checked : sGroup1 = "CONCAT(A.PELANGGAN, ' - ', MPELANGGAN.NAMA)"
                Case CheckEdit6.Checked : sGroup1 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select

            ' ====== GROUP 2 ======
            sGroup2 = "''"
            ' Same choice for the second grouping level, using CheckEdit7 to CheckEdit13 in the
            ' same field order as the first level.
            Select Case True
                Case CheckEdit7.Checked : sGroup2 = "A.NO_NOTA"
                Case CheckEdit8.Checked : sGroup2 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
                Case CheckEdit9.Checked : sGroup2 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit10.Checked : sGroup2 = "IFNULL(B.REF,'')"
                Case CheckEdit11.Checked : sGroup2 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit12.Checked : sGroup2 = "CONCAT(A.PELANGGAN, ' - ', MPELANGGAN.NAMA)"
                Case CheckEdit13.Checked : sGroup2 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select

            ' ====== GROUP 3 ======
            sGroup3 = "''"
            ' Same choice for the third grouping level, using CheckEdit14 to CheckEdit20.
            Select Case True
                Case CheckEdit14.Checked : sGroup3 = "A.NO_NOTA"
                Case CheckEdit15.Checked : sGroup3 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
                Case CheckEdit16.Checked : sGroup3 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit17.Checked : sGroup3 = "IFNULL(B.REF,'')"
                Case CheckEdit18.Checked : sGroup3 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit19.Checked : sGroup3 = "CONCAT(A.PELANGGAN, ' - ', MPELANGGAN.NAMA)"
                Case CheckEdit20.Checked : sGroup3 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select

            ' ====== SORT 1 & 2 & 3 ======
            sSort1 = sGroup1 : sSort2 = sGroup2 : sSort3 = sGroup3
            ' Day/month/year text sorts by day first, so day 02 of a later month would come before
            ' day 15 of an earlier one. The sort expression switches to year/month/day so text
            ' order matches date order.
            If sGroup1 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')" Then sSort1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            If sGroup2 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')" Then sSort2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            If sGroup3 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')" Then sSort3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            ' Same swap for the payment date. The other choices are not dates and keep their
            ' display expression as the sort expression.
            If sGroup1 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then sSort1 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"
            If sGroup2 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then sSort2 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"
            If sGroup3 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then sSort3 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"

            ' ====== HAPUS DATA ======
            ExecuteSQL("DELETE FROM LHutangDagangDetil")

            ' ====== DATA SELECT ======
            sSQL = "INSERT INTO LHutangDagangDetil(GROUP1,GROUP2,GROUP3,SORT1,SORT2,NAMA_GD,NO_FAKTUR,JTGL,SALDO,VOUCHER,REF,TGL_BAYAR,SUPP,SUPPLIER,TIPE_BAYAR,BAYAR_VIA,BAYAR,LUNAS,DISC,JUMLAH)" & vbCrLf
            ' Values are matched to the INSERT column list by position. The aliases are only
            ' labels, so adding or removing an expression shifts every later value into a
            ' different target column.
            sSQL = sSQL & "SELECT " & sSort1 & " AS GROUP1," & sSort2 & " AS GROUP2," & sSort3 & " AS GROUP3," & sGroup1 & " AS SORT1," & sGroup2 & " AS SORT2," & sGroup3 & " AS SORT3,A.NO_NOTA,A.TGL,A.NETTO,IFNULL(B.VOUCHER,'') AS VOUCHER,IFNULL(B.REF,'') AS REF," & vbCrLf
            sSQL = sSQL & "IFNULL(B.TGL_BAYAR,'') AS TGL_BAYAR,A.PELANGGAN,MPELANGGAN.NAMA,IFNULL(B.TIPE_BAYAR,'') AS TIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "IFNULL(MTIPEBAYAR.NAMA,'') AS NAMA_TIPEBAYAR,IFNULL(B.BAYAR,0) AS BAYAR," & vbCrLf
            ' LUNAS is the constant 'N'. DISC and BIAYA are constant 0 in the payment subquery, so
            ' their IFNULL only matters when a note has no matching credit-note row.
            sSQL = sSQL & "'N' AS LUNAS,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BIAYA,0) AS BIAYA FROM " & vbCrLf
            ' Source A puts several kinds of note into one shape of number, date, customer and
            ' amount. Sales refunds are summed from their detail lines, and sales returns use
            ' their stored NETTO.
            sSQL = sSQL & "(SELECT RA.NO_NOTA,RA.TGL,RA.PELANGGAN,SUM(RB.TOTAL) AS NETTO FROM TREFUNDJUALA RA INNER JOIN TREFUNDJUALB RB ON RA.NO_NOTA=RB.NO_NOTA " & vbCrLf
            sSQL = sSQL & "GROUP BY RA.NO_NOTA,RA.TGL,RA.PELANGGAN " & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT RA.NO_FAKTUR AS NO_NOTA,RA.TGL,RA.PELANGGAN,RA.NETTO FROM TRETURJUALA RA " & vbCrLf
            ' Only the Platinum and Gold editions add service deductions as a third part of the
            ' union. Other editions keep two parts.
            Select Case sVersi
                Case eVersi.Platinum, eVersi.Gold
                    sSQL = sSQL & "UNION ALL " & vbCrLf
                    sSQL = sSQL & "SELECT RA.NO_FAKTUR AS NO_NOTA,RA.TGL,RA.PELANGGAN,RA.NILAI_SR FROM TPOTONGNOTASERVICE RA"
            End Select
            sSQL = sSQL & ") A " & vbCrLf
            sSQL = sSQL & "INNER JOIN MPELANGGAN ON MPELANGGAN.KODE=A.PELANGGAN" & vbCrLf
            ' B sums TNOTAKREDITB.DK per voucher and invoice number. A note referenced by several
            ' vouchers therefore yields one report row per voucher, and a note with no reference
            ' gets NULL payment columns.
            sSQL = sSQL & "LEFT JOIN (SELECT TA.VOUCHER,TA.REF,TA.TGL AS TGL_BAYAR,TA.TOKO,TB.PELANGGAN,TB.NAMA,TB.NO_FAKTUR,TB.TIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "0 AS DISC,0 AS BIAYA,IFNULL(SUM(TB.DK),0) AS BAYAR FROM TNOTAKREDITA TA " & vbCrLf
            sSQL = sSQL & "INNER JOIN TNOTAKREDITB TB ON TA.VOUCHER=TB.VOUCHER" & vbCrLf
            sSQL = sSQL & "GROUP BY TA.VOUCHER,TA.REF,TA.TGL,TA.TOKO,TB.PELANGGAN,TB.NAMA,TB.NO_FAKTUR,TB.TIPE_BAYAR)" & vbCrLf
            sSQL = sSQL & "B ON A.NO_NOTA=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "LEFT JOIN MTIPEBAYAR ON MTIPEBAYAR.KODE=B.TIPE_BAYAR " & vbCrLf
            ' Notes with a zero or negative amount are dropped. Every filter below starts with AND
            ' and depends on this WHERE being present.
            sSQL = sSQL & "WHERE A.NETTO > 0" & vbCrLf

            ' ============ KONDISI Pelanggan ==============
            If txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                ' Both customer boxes empty adds no customer condition.
                sSQL = sSQL
            ElseIf txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                ' Only the lower box filled means an exact match on that customer code.
                sSQL = sSQL & "AND A.PELANGGAN='" & EscapeSql(txtPelanggan_d.Text) & "' " & vbCrLf
            Else
                ' Otherwise an inclusive BETWEEN is used. If only the upper box is filled, the
                ' lower bound is '' and the range runs from the lowest code up to it.
                sSQL = sSQL & "AND A.PELANGGAN BETWEEN '" & EscapeSql(txtPelanggan_d.Text) & "' AND '" & EscapeSql(txtPelanggan_s.Text) & "' " & vbCrLf
            End If

            ' ============ KONDISI Faktur =============
            If txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                ' Same three cases for the credit-note voucher, compared as text. The IFNULL makes
                ' a missing voucher compare as ''.
                sSQL = sSQL & "AND IFNULL(B.VOUCHER,'')='" & EscapeSql(txtFaktur_d.Text) & "' " & vbCrLf
            Else
                sSQL = sSQL & "AND IFNULL(B.VOUCHER,'') BETWEEN '" & EscapeSql(txtFaktur_d.Text) & "' AND '" & EscapeSql(txtFaktur_s.Text) & "' " & vbCrLf
            End If

            ' The date range is always applied, and it uses the credit-note date, not the note's
            ' own date. DATE() drops the time part so the whole end day counts. Because B is
            ' left-joined, a note without a credit note has NULL here and falls outside any range.
            sSQL = sSQL & "AND DATE(B.TGL_BAYAR) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' An empty payment-type box adds no filter.
            If txtTipeBayar.Text <> "" Then sSQL = sSQL & "AND IFNULL(B.TIPE_BAYAR,'')='" & EscapeSql(txtTipeBayar.Text) & "' " & vbCrLf
            ' The branch condition is added whenever the box has text, whether or not the branch
            ' controls are visible.
            If txtToko.Text <> "" Then sSQL = sSQL & "AND IFNULL(B.TOKO,'')='" & EscapeSql(txtToko.Text) & "' " & vbCrLf

            ExecuteSQL(sSQL)

        Catch ex As Exception
            ' Shows the error text only. The report preview in the click handler still runs
            ' afterwards.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

#Region " Event & Procedures "

    ''' <summary>
    ''' Shows the progress form, refills the table and then previews the report. sKond stays empty,
    ''' so no extra condition is passed to ShowReportRibbon.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sKond As String = ""
        frmProgress2.Show()
        CreateTempTable()
        ' NamaField and NilaiField pair by index. RangeTgl gets the range as day/month/year text,
        ' and NamaPerusahaan gets the company name read from MSYSTEM.
        Dim NamaField() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim NilaiField() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\LNotaKredit.repx", sKond, NamaField, NilaiField, "Print Nota Kredit", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapNotaKredit_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' Sets toolbar images and default dates, and shows the branch controls only when bAdaToko is
    ''' set.
    ''' </summary>
    Private Sub frmLapNotaKredit_Load(sender As Object, e As EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7
        ' The range defaults to the first of the current month through now. Example: opened on the
        ' 20th, it covers the 1st to the 20th.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko Then : lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True : End If
        txtPelanggan_d.Focus()
    End Sub
    Private Sub frmLapNotaKredit_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Index 1 matches KODE in the prompt query's column order NAMA, KODE, AL1, so the customer
    ''' code goes into the box, not the name.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPelanggan_d.Text = sValues(1)
    End Sub
    ''' <summary>
    ''' Enter moves to the upper customer bound, and F1 opens the same picker as the button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPelanggan_d.Text = sValues(1)
        End If
    End Sub
    Private Sub txtSupp_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPelanggan_s.Text = sValues(1)
    End Sub
    ''' <summary>
    ''' Enter moves on to the lower voucher bound, and F1 fills the upper customer bound.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is set, the voucher list is limited to the current branch sToko. Index 0
        ' is VOUCHER, the first selected column.
        If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TNOTAKREDITA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & EscapeSql(sToko) & "' "), "TNOTAKREDITA", New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
    End Sub
    ''' <summary>
    ''' Enter moves to the upper voucher bound, and F1 opens the voucher picker.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TNOTAKREDITA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & EscapeSql(sToko) & "' "), "TNOTAKREDITA", New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_d.Text = sValues(0)
        End If
    End Sub
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TNOTAKREDITA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & EscapeSql(sToko) & "' "), "TNOTAKREDITA", New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
    End Sub
    ''' <summary>
    ''' Enter moves on to the start date.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TNOTAKREDITA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & EscapeSql(sToko) & "' "), "TNOTAKREDITA", New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Return moves from the start date to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Return Then
            dtTgl_s.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Return moves from the end date to the payment type.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Return Then
            txtTipeBayar.Focus()
        End If
    End Sub

    Private Sub cboTipeBayar_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        ' The LEFT JOIN with B.KODE IS NULL lists only payment types that have no MLOGIN_TIPEBAYAR
        ' row for the current user. Types linked to the user are left out of the picker.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtTipeBayar.Text = sValues(1)
    End Sub
    Private Sub cboTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        ' Runs on every edit, including a pick from the prompt. An empty or unknown code gives the
        ' default '' as the name.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar.Text) & "'", "NAMA", "").ToString()
    End Sub
    ''' <summary>
    ''' Enter goes to the branch box when branches are in use, and otherwise prints at once through
    ''' the print button.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
    End Sub
    ''' <summary>
    ''' Enter on an empty branch box opens the picker instead of printing. Once a code is filled,
    ''' Enter prints.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtToko.Text = sValues(1)
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Looks up the customer name for the lower-bound code, giving '' when no customer matches.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan_d.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Same lookup for the upper-bound customer code.
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(txtPelanggan_s.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Looks up the branch name in MCABANG for the entered code, giving '' when none matches.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'", "NAMA", "").ToString()
    End Sub
#End Region

End Class
