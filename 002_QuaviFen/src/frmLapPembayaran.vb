' Builds and prints a report of purchase debts and the payments made against them. The user sets
' supplier, voucher, payment-date, payment-type and branch filters and picks up to three grouping
' levels through check boxes. CreateTempTable turns those choices into one INSERT…SELECT that
' empties LHutangDagangDetil and refills it. SimpleButton1_Click runs that step first and opens
' LPembayaran.repx only if it succeeded. The other handlers fill the filter boxes from lookup
' prompts, show the name that belongs to each entered code, and move focus along the fields when
' Enter is pressed.
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports BELREVEX.module_SP
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Public Class frmLapPembayaran
    ''' <summary>
    ''' Escapes a value for use inside a single-quoted MySQL literal by doubling backslashes and
    ''' single quotes, so O'Neil becomes O''Neil; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlValue(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Set by CreateTempTable to report failure to its caller. It is reset to False at the start of
    ''' each run and set to True only in its Catch block.
    ''' </summary>
    Private bGagalBuatTabel As Boolean

    ''' <summary>
    ''' Rebuilds LHutangDagangDetil from scratch on every call. It deletes all rows, then inserts
    ''' one row for each debt document joined to any payments against it, filtered by the form's
    ''' current inputs.
    ''' </summary>
    Private Sub CreateTempTable()
        bGagalBuatTabel = False
        Try

            ' sGroup1 to sGroup3 hold the display form of each grouping expression; sGroup4 to
            ' sGroup6 hold the form that is stored in the GROUP columns.
            Dim sGroup1, sGroup2, sGroup3, sGroup4, sGroup5, sGroup6 As String

            ' With Select Case True, the first checked box in a block wins. If none of CheckEdit0
            ' to CheckEdit6 is checked, the level stays the constant '', so every row falls into
            ' one group at that level.
            sGroup1 = "''"
            Select Case True
                Case CheckEdit0.Checked
                    sGroup1 = "A.NO_FAKTUR"
                Case CheckEdit1.Checked
                    sGroup1 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')"
                Case CheckEdit2.Checked
                    sGroup1 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit3.Checked
                    sGroup1 = "IFNULL(B.REF,'')"
                Case CheckEdit4.Checked
                    sGroup1 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit5.Checked
                    sGroup1 = "CONCAT(A.SUPP, ' - ', MSUPPLIER.NAMA)"
                Case CheckEdit6.Checked
                    sGroup1 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select

            sGroup2 = "''"
            Select Case True
                Case CheckEdit7.Checked
                    sGroup2 = "A.NO_FAKTUR"
                Case CheckEdit8.Checked
                    sGroup2 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')"
                Case CheckEdit9.Checked
                    sGroup2 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit10.Checked
                    sGroup2 = "IFNULL(B.REF,'')"
                Case CheckEdit11.Checked
                    sGroup2 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit12.Checked
                    sGroup2 = "CONCAT(A.SUPP, ' - ', MSUPPLIER.NAMA)"
                Case CheckEdit13.Checked
                    sGroup2 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select

            sGroup3 = "''"
            Select Case True
                Case CheckEdit14.Checked
                    sGroup3 = "A.NO_FAKTUR"
                Case CheckEdit15.Checked
                    sGroup3 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')"
                Case CheckEdit16.Checked
                    sGroup3 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit17.Checked
                    sGroup3 = "IFNULL(B.REF,'')"
                Case CheckEdit18.Checked
                    sGroup3 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit19.Checked
                    sGroup3 = "CONCAT(A.SUPP, ' - ', MSUPPLIER.NAMA)"
                Case CheckEdit20.Checked
                    sGroup3 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select

            ' Date groupings are stored as year/month/day so they sort by date as text. In
            ' day/month/year form, '31/01' would sort after '01/02', while '…/01/31' sorts before
            ' '…/02/01'.
            sGroup4 = sGroup1
            sGroup5 = sGroup2
            sGroup6 = sGroup3
            If sGroup1 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')" Then
                sGroup4 = "DATE_FORMAT(A.JTGL,'%Y/%m/%d')"
            End If
            If sGroup2 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')" Then
                sGroup5 = "DATE_FORMAT(A.JTGL,'%Y/%m/%d')"
            End If
            If sGroup3 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')" Then
                sGroup6 = "DATE_FORMAT(A.JTGL,'%Y/%m/%d')"
            End If
            If sGroup1 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then
                sGroup4 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"
            End If
            If sGroup2 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then
                sGroup5 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"
            End If
            If sGroup3 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then
                sGroup6 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"
            End If

            ' The previous run's rows are removed before the insert, so the table only holds the
            ' result of the latest run.
            ExecuteSQL("DELETE FROM LHutangDagangDetil")
            ' INSERT…SELECT matches columns by position, not by alias. So SORT3 goes into NAMA_GD,
            ' NETTO into SALDO, the supplier NAMA into SUPPLIER, NAMA_TIPEBAYAR into BAYAR_VIA and
            ' BIAYA into JUMLAH.
            sSQL = "INSERT INTO LHutangDagangDetil(GROUP1,GROUP2,GROUP3,SORT1,SORT2,NAMA_GD,NO_FAKTUR,JTGL,SALDO,VOUCHER,REF,TGL_BAYAR,SUPP,SUPPLIER,TIPE_BAYAR,BAYAR_VIA,BAYAR,LUNAS,DISC,JUMLAH)" & vbCrLf
            sSQL = sSQL & "SELECT " & sGroup4 & " AS GROUP1," & sGroup5 & " AS GROUP2," & sGroup6 & " AS GROUP3,"
            sSQL = sSQL & sGroup1 & " AS SORT1," & sGroup2 & " AS SORT2," & sGroup3 & " AS SORT3,A.NO_FAKTUR,A.JTGL,A.NETTO,IFNULL(B.VOUCHER,'') AS VOUCHER,IFNULL(B.REF,'') AS REF," & vbCrLf
            sSQL = sSQL & "IFNULL(B.TGL_BAYAR,'') AS TGL_BAYAR,A.SUPP,MSUPPLIER.NAMA,IFNULL(B.TIPE_BAYAR,'') AS TIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "IFNULL(MTIPEBAYAR.NAMA,'') AS NAMA_TIPEBAYAR,IFNULL(B.BAYAR,0) AS BAYAR," & vbCrLf
            ' LUNAS is always written as 'N' here. No step in this method works out whether a debt
            ' is paid off.
            sSQL = sSQL & "'N' AS LUNAS,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BIAYA,0) AS BIAYA FROM " & vbCrLf
            ' Derived table A stacks three document sources (purchases, opening debt balances with
            ' SALDO renamed to NETTO, and purchase returns) into one NO_FAKTUR/TGL/JTGL/SUPP/NETTO
            ' shape. UNION ALL keeps duplicate rows.
            sSQL = sSQL & "(SELECT NO_FAKTUR,TGL,JTGL,SUPP,NETTO FROM TBELIA" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,SUPP,SALDO AS NETTO FROM THUTANGDAGANGAWAL" & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT NO_FAKTUR,TGL,JTGL,SUPP,NETTO FROM TTERIMARETURA) A " & vbCrLf
            ' The INNER JOIN drops any document whose SUPP has no MSUPPLIER row.
            sSQL = sSQL & "INNER JOIN MSUPPLIER ON MSUPPLIER.KODE=A.SUPP" & vbCrLf
            ' Derived table B sums DISC, BIAYA and BAYAR from TPEMBAYARANB for each voucher header
            ' and detail key. It is then left-joined on NO_FAKTUR, so a document paid through
            ' several vouchers yields one row per voucher.
            sSQL = sSQL & "LEFT JOIN (SELECT TA.VOUCHER,TA.REF,TA.TGL AS TGL_BAYAR,TA.TOKO,TB.SUPP,TB.NAMA,TB.NO_FAKTUR,TB.TIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "IFNULL(SUM(TB.DISC),0) AS DISC,IFNULL(SUM(TB.BIAYA),0) AS BIAYA,IFNULL(SUM(TB.BAYAR),0) AS BAYAR FROM TPEMBAYARANA TA " & vbCrLf
            sSQL = sSQL & "INNER JOIN TPEMBAYARANB TB ON TA.VOUCHER=TB.VOUCHER" & vbCrLf
            sSQL = sSQL & "GROUP BY TA.VOUCHER,TA.REF,TA.TGL,TA.TOKO,TB.SUPP,TB.NAMA,TB.NO_FAKTUR,TB.TIPE_BAYAR)" & vbCrLf
            sSQL = sSQL & "B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "LEFT JOIN MTIPEBAYAR ON MTIPEBAYAR.KODE=B.TIPE_BAYAR " & vbCrLf
            ' Only documents with a positive NETTO are included. Later filters are appended as AND
            ' clauses, one per line.
            sSQL = sSQL & "WHERE A.NETTO > 0" & vbCrLf

            ' Range rule for the supplier filter. Both boxes blank means no filter. Only the
            ' "from" box filled means an exact match. Any other case uses BETWEEN; for example,
            ' from blank and to 'S05' gives BETWEEN '' AND 'S05'.
            If txtSupp_d.Text = "" And txtSupp_s.Text = "" Then

            ElseIf txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                sSQL = sSQL & "AND A.SUPP='" & SqlValue(txtSupp_d.Text) & "' " & vbCrLf
            Else
                sSQL = sSQL & "AND A.SUPP BETWEEN '" & SqlValue(txtSupp_d.Text) & "' AND '" & SqlValue(txtSupp_s.Text) & "' " & vbCrLf
            End If

            ' Same range rule as the supplier filter, but applied to the payment VOUCHER, not to
            ' A.NO_FAKTUR.
            If txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then

            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND IFNULL(B.VOUCHER,'')='" & SqlValue(txtFaktur_d.Text) & "' " & vbCrLf
            Else
                sSQL = sSQL & "AND IFNULL(B.VOUCHER,'') BETWEEN '" & SqlValue(txtFaktur_d.Text) & "' AND '" & SqlValue(txtFaktur_s.Text) & "' " & vbCrLf
            End If

            ' DATE() drops the time part of TGL_BAYAR, so payments at any time on the "to" day
            ' still fall inside the range.
            sSQL = sSQL & "AND DATE(B.TGL_BAYAR) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf

            ' Payment type and branch filters are added only when their boxes are non-empty. Both
            ' compare against IFNULL(...,'').
            If txtTipeBayar.Text <> "" Then
                sSQL = sSQL & "AND IFNULL(B.TIPE_BAYAR,'')='" & SqlValue(txtTipeBayar.Text) & "' " & vbCrLf
            End If
            If txtToko.Text <> "" Then
                sSQL = sSQL & "AND IFNULL(B.TOKO,'')='" & SqlValue(txtToko.Text) & "' " & vbCrLf
            End If

            ExecuteSQL(sSQL)
        Catch ex As Exception
            bGagalBuatTabel = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Laporan Pembayaran")
        End Try
    End Sub

    ''' <summary>
    ''' Print handler. It fills the temporary table first, and on failure closes the progress form
    ''' and stops before any report is opened.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim sMsg As String = ""

        frmProgress2.Show()
        Call CreateTempTable()
        If bGagalBuatTabel Then
            frmProgress2.Close()
            Exit Sub
        End If

        ' The field and value arrays pair up by position: the first supplies RangeTgl as the date
        ' range in day/month/year form, the second supplies NamaPerusahaan from MSYSTEM.
        Dim arrField() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim arrValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") + " - " + Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\LPembayaran.repx", sMsg, arrField, arrValue, "Print Laporan Pembayaran", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapPembayaran_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the default payment-date range to the first day of the current month through now. The
    ''' branch controls stay hidden unless bAdaToko is set.
    ''' </summary>
    Private Sub frmLapPembayaran_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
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

        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapPembayaran_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize


    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' In the supplier prompt, the columns are NAMA, KODE and AL1, so sValues(1) is the chosen
    ''' supplier code.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus through the filters in order: supplier from, supplier to, voucher from,
    ''' voucher to, the two dates, payment type, then branch or printing. F1 opens the same lookup
    ''' as the edit button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The voucher prompt lists TPEMBAYARANA headers newest first. When bAdaToko is set, it is
        ' limited to the branch in sToko. sValues(0) is the chosen VOUCHER.
        If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TPEMBAYARANA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlValue(sToko) & "' "), "TPEMBAYARANA", New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TPEMBAYARANA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlValue(sToko) & "' "), "TPEMBAYARANA", New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as txtFaktur_d_ButtonClick, but the chosen voucher fills the "to" box.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TPEMBAYARANA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlValue(sToko) & "' "), "TPEMBAYARANA", New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TPEMBAYARANA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlValue(sToko) & "' "), "TPEMBAYARANA", New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the closing date moves to the payment-type field, the last filter before branch or
    ''' printing.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTipeBayar.Focus()
        End If
    End Sub

    Private Sub cboTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        ' The LEFT JOIN with "B.KODE IS NULL" lists only payment types that have no
        ' MLOGIN_TIPEBAYAR row for the current user. sValues(1) is the chosen KODE.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlValue(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub cboTipeBayar_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        ' Shows the payment-type name for the typed code. A code with no match shows the empty
        ' default.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlValue(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Enter here starts printing directly when there is no branch field; otherwise it moves focus
    ''' to the branch field.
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

    ''' <summary>
    ''' The branch prompt lists MCABANG as NAMA, KODE, AL1, so sValues(1) is the branch code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty branch box opens the lookup instead of printing. Enter on a filled box
    ''' starts printing.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each code box shows the matching supplier name. An unknown or blank code gives the empty
    ''' default.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlValue(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlValue(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the branch name for the typed branch code; a code with no match shows the empty
    ''' default.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlValue(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
