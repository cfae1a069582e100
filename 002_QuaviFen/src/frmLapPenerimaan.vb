' Lists sales-side documents together with the payments recorded against them, filtered by the
' user's choices, and prints the result as a report. The user fills the range and lookup fields
' and sets up to three grouping choices. Enter moves focus through the fields in a fixed order.
' The print button (or Enter on the last field) calls CreateTempTable, which empties the
' LHutangDagangDetil work table and refills it with one INSERT…SELECT built in the shared sSQL
' string. It then opens the LPenerimaan.repx layout over that table. Lookup prompts return their
' chosen row through the shared sValues array, and EditValueChanged handlers fill the name labels
' next to each code.
#Region "Imports"
Imports BELREVEX.CELLULAR
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
#End Region

Public Class frmLapPenerimaan
#Region "Method"
    ''' <summary>
    ''' Makes user text safe to embed inside a single-quoted SQL literal by doubling backslashes and
    ''' quotes, so O'Neil\x becomes O''Neil\\x. Nothing becomes an empty string, so callers can
    ''' concatenate without a null check.
    ''' </summary>
    Private Function SqlText(ByVal sText As String) As String
        If sText Is Nothing Then Return ""
        Return sText.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds and runs the two statements that fill the report's work table. The work table is
    ''' shared, so each run replaces whatever the previous run left there.
    ''' </summary>
    Private Sub CreateTempTable()
        ' Every error is shown in a message box. If a step fails after the DELETE, the report still
        ' opens on an empty table.
        Try
            ' The SORTn values are the text shown in the report, and the GROUPn values are the
            ' keys used to group. They differ only for the two date choices. Each stays as the SQL
            ' literal '' when no option in its set is checked, which puts all rows in one group.
            Dim sGroup1 As String
            Dim sGroup2 As String
            Dim sGroup3 As String
            Dim sSort1 As String = "''"
            Dim sSort2 As String = "''"
            Dim sSort3 As String = "''"

            ' Select Case True takes the first checked box in the set. If several boxes are
            ' checked, the lowest-numbered one wins. Each of the three blocks maps its own seven
            ' boxes to the same seven expressions.
            Select Case True
                Case CheckEdit0.Checked
                    sSort1 = "CONCAT(A.NO_FAKTUR,'  -  ',A.REF)"
                Case CheckEdit1.Checked
                    sSort1 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')"
                Case CheckEdit2.Checked
                    sSort1 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit3.Checked
                    sSort1 = "IFNULL(B.REF,'')"
                Case CheckEdit4.Checked
                    sSort1 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit5.Checked
                    sSort1 = "CONCAT(A.PELANGGAN, ' - ', MPELANGGAN.NAMA)"
                Case CheckEdit6.Checked
                    sSort1 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select

            Select Case True
                Case CheckEdit7.Checked
                    sSort2 = "CONCAT(A.NO_FAKTUR,'  -  ',A.REF)"
                Case CheckEdit8.Checked
                    sSort2 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')"
                Case CheckEdit9.Checked
                    sSort2 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit10.Checked
                    sSort2 = "IFNULL(B.REF,'')"
                Case CheckEdit11.Checked
                    sSort2 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit12.Checked
                    sSort2 = "CONCAT(A.PELANGGAN, ' - ', MPELANGGAN.NAMA)"
                Case CheckEdit13.Checked
                    sSort2 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select

            Select Case True
                Case CheckEdit14.Checked
                    sSort3 = "CONCAT(A.NO_FAKTUR,'  -  ',A.REF)"
                Case CheckEdit15.Checked
                    sSort3 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')"
                Case CheckEdit16.Checked
                    sSort3 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit17.Checked
                    sSort3 = "IFNULL(B.REF,'')"
                Case CheckEdit18.Checked
                    sSort3 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit19.Checked
                    sSort3 = "CONCAT(A.PELANGGAN, ' - ', MPELANGGAN.NAMA)"
                Case CheckEdit20.Checked
                    sSort3 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select

            ' Grouping starts as a copy of the display expression and is replaced below only for
            ' the date choices. Any new date option added to the checkbox lists needs a matching
            ' replacement here.
            sGroup1 = sSort1
            sGroup2 = sSort2
            sGroup3 = sSort3

            ' Day-first text orders by day before month or year, so the first of any month would
            ' sort ahead of the second of an earlier month. The year-first form keeps calendar
            ' order while SORTn still shows the day-first text.
            If sSort1 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')" Then
                sGroup1 = "DATE_FORMAT(A.JTGL,'%Y/%m/%d')"
            End If

            If sSort2 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')" Then
                sGroup2 = "DATE_FORMAT(A.JTGL,'%Y/%m/%d')"
            End If

            If sSort3 = "DATE_FORMAT(A.JTGL,'%d/%m/%Y')" Then
                sGroup3 = "DATE_FORMAT(A.JTGL,'%Y/%m/%d')"
            End If

            If sSort1 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then
                sGroup1 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"
            End If

            If sSort2 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then
                sGroup2 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"
            End If

            If sSort3 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then
                sGroup3 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"
            End If

            'membuat data tabel sementara
            ExecuteSQL("DELETE FROM LHutangDagangDetil")

            ' The column list and the SELECT list are matched by position, so adding or reordering
            ' an expression on one side must be mirrored on the other.
            sSQL = "INSERT INTO LHutangDagangDetil(GROUP1,GROUP2,GROUP3,SORT1,SORT2,NAMA_GD,NO_FAKTUR,JTGL,SALDO,VOUCHER,REF,TGL_BAYAR,SUPP,SUPPLIER,TIPE_BAYAR,BAYAR_VIA,BAYAR,LUNAS,DISC,JUMLAH)" & vbCrLf
            sSQL += "SELECT " & sGroup1 & " AS GROUP1," & sGroup2 & " AS GROUP2," & sGroup3 & " AS GROUP3," & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3,A.NO_FAKTUR,A.JTGL,A.NETTO,IFNULL(B.VOUCHER,'') AS VOUCHER,IFNULL(B.REF,'') AS REF," & vbCrLf
            sSQL += "IFNULL(B.TGL_BAYAR,'') AS TGL_BAYAR,A.PELANGGAN,MPELANGGAN.NAMA,IFNULL(B.TIPE_BAYAR,'') AS TIPE_BAYAR," & vbCrLf
            sSQL += "IFNULL(MTIPEBAYAR.NAMA,'') AS NAMA_TIPEBAYAR,IFNULL(B.BAYAR,0) AS BAYAR," & vbCrLf
            sSQL += "'N' AS LUNAS,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BIAYA,0) AS BIAYA FROM " & vbCrLf
            ' Derived table A merges every source of amounts owed into one shape: NO_FAKTUR, REF,
            ' TGL, JTGL, PELANGGAN, NETTO. Every branch of the UNION ALL must keep these six
            ' columns in this order.
            sSQL += "(SELECT NO_FAKTUR,REF,TGL,JTGL,PELANGGAN,NETTO FROM TJUALA " & vbCrLf
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT NO_FAKTUR,REF,TGL,JTGL,PELANGGAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " & vbCrLf
            sSQL += "UNION ALL " & vbCrLf
            sSQL += "SELECT NO_FAKTUR,REF,TGL,JTGL,PELANGGAN,NETTO FROM TGANTIRETURA " & vbCrLf
            sSQL += "UNION ALL " & vbCrLf
            ' For TPOSA rows, the amount carried is what remains unpaid. A sale of 500 with 200
            ' paid contributes 300, and the sale date also stands in as JTGL.
            sSQL += "SELECT INV AS NO_FAKTUR,'' AS REF,TGL,TGL AS JTGL,PELANGGAN,(TOTAL_HARGA-TOTAL_BAYAR) AS NETTO FROM TPOSA " & vbCrLf
            ' The TGANTIRETUR2A source is added only for these two sVersi values, and only its
            ' rows with a positive NETTO.
            If sVersi = eVersi.Fashion Or sVersi = eVersi.Batam Then
                sSQL += "UNION ALL " & vbCrLf
                sSQL += "SELECT NO_FAKTUR,REF,TGL,JTGL,PELANGGAN,NETTO FROM TGANTIRETUR2A WHERE NETTO>0 " & vbCrLf
            End If
            ' Gudang and Pusat add nothing. Cabang and Lambang also pull TPENGEMBALIANSERVICEA,
            ' using TGL as JTGL.
            Select Case sVersi
                Case eVersi.Gudang, eVersi.Pusat
                Case eVersi.Cabang, eVersi.Lambang
                    sSQL += "UNION ALL " & vbCrLf
                    sSQL += "SELECT NO_FAKTUR,REF,TGL,TGL AS JTGL,PELANGGAN,NETTO FROM TPENGEMBALIANSERVICEA " & vbCrLf
            End Select
            ' When the AD7 field in MSYSTEM is "1", TLOGISTIKA rows are included, with PENGIRIM
            ' taking the PELANGGAN slot so the customer join and filter apply to them as well.
            If GetFieldValue("MSYSTEM", "", "AD7", "").ToString = "1" Then
                sSQL += "UNION ALL " & vbCrLf
                sSQL += "SELECT NO_FAKTUR,REF,TGL,TGL AS JTGL,PENGIRIM AS PELANGGAN,NETTO FROM TLOGISTIKA " & vbCrLf
            End If
            sSQL += ") A " & vbCrLf
            ' The inner join drops any document whose PELANGGAN code has no row in MPELANGGAN.
            sSQL += "INNER JOIN MPELANGGAN ON MPELANGGAN.KODE=A.PELANGGAN" & vbCrLf
            ' B sums DISC, BIAYA and BAYAR per voucher and document line. Because it joins on
            ' NO_FAKTUR alone, a document paid through two vouchers yields two report rows, each
            ' carrying the full NETTO.
            sSQL += "LEFT JOIN (SELECT TA.VOUCHER,TA.REF,TA.TGL AS TGL_BAYAR,TA.CABANG,TB.PELANGGAN,TB.NAMA,TB.NO_FAKTUR,TB.TIPE_BAYAR," & vbCrLf
            sSQL += "IFNULL(SUM(TB.DISC),0) AS DISC,IFNULL(SUM(TB.BIAYA),0) AS BIAYA,IFNULL(SUM(TB.BAYAR),0) AS BAYAR FROM TPENERIMAANA TA " & vbCrLf
            sSQL += "INNER JOIN TPENERIMAANB TB ON TA.VOUCHER=TB.VOUCHER" & vbCrLf
            sSQL += "GROUP BY TA.VOUCHER,TA.REF,TA.TGL,TA.CABANG,TB.PELANGGAN,TB.NAMA,TB.NO_FAKTUR,TB.TIPE_BAYAR)" & vbCrLf
            sSQL += "B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            sSQL += "LEFT JOIN MTIPEBAYAR ON MTIPEBAYAR.KODE=B.TIPE_BAYAR " & vbCrLf
            ' Rows whose NETTO is zero or negative are excluded, such as a TPOSA sale whose
            ' payments already cover its total.
            sSQL += "WHERE A.NETTO > 0" & vbCrLf

            ' Both fields empty means no filter, and only the first filled means an exact match.
            ' Any other case becomes BETWEEN, so an empty first field with C050 in the second
            ' gives BETWEEN '' AND 'C050', which covers every code up to C050.
            If txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
                'do nothing
            ElseIf txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL += "AND A.PELANGGAN='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
            Else
                sSQL += "AND A.PELANGGAN BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "' " & vbCrLf
            End If

            ' The voucher fields follow the same rule, applied to the payment voucher from B
            ' rather than to the document number.
            If txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                'do nothing
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND IFNULL(B.VOUCHER,'')='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
            Else
                sSQL += "AND IFNULL(B.VOUCHER,'') BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " & vbCrLf
            End If

            ' DATE() drops the time part, so payments made any time on the end day still match. A
            ' document with no matching payment has a NULL TGL_BAYAR, which never satisfies
            ' BETWEEN, so such rows are excluded as well.
            sSQL += "AND DATE(B.TGL_BAYAR) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' The payment-type and branch filters are added only when their fields hold a code.
            ' The branch field is hidden unless bAdaToko is set, so it normally stays empty.
            If txtTipeBayar.Text <> "" Then
                sSQL += "AND IFNULL(B.TIPE_BAYAR,'')='" & SqlText(txtTipeBayar.Text) & "' " & vbCrLf
            End If
            If txtToko.Text <> "" Then
                sSQL += "AND IFNULL(B.CABANG,'')='" & SqlText(txtToko.Text) & "' " & vbCrLf
            End If

            ' The INSERT runs only after every filter clause has been appended to sSQL.
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Control"
    ''' <summary>
    ''' The progress window is shown before the table is rebuilt, and the report is opened only
    ''' after CreateTempTable returns. sSaldoAwal is passed empty.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sSaldoAwal As String = ""
        frmProgress2.Show()

        CreateTempTable()

        ' Dim x(1) gives two slots. The pairs are matched by index, so sFormula(i) names the
        ' report parameter that receives sValue(i).
        Dim sFormula(1) As String
        Dim sValue(1) As String

        ' The range is displayed day-first, for example 01/03/yyyy - 31/03/yyyy, while the query
        ' itself uses the year-first form.
        sFormula(0) = "RangeTgl" : sValue(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") + " - " + Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        sFormula(1) = "NamaPerusahaan" : sValue(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ' The layout is loaded from the Report folder under the program's start-up path, so the
        ' file must ship alongside the executable.
        ShowReportRibbon(Application.StartupPath + "\Report\LPenerimaan.repx", sSaldoAwal, sFormula, sValue, "Print Laporan Penerimaan", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapPenerimaan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapPenerimaan_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The button images are taken by index from the main form's shared image list.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to today.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch controls start hidden and are shown only when bAdaToko is True, which matches
        ' the Enter-key path in txtTipeBayar_KeyDown.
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

    Private Sub frmLapPenerimaan_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' On a confirmed choice, sValues(1) lines up with KODE, the second column of the prompt query,
    ''' so the field receives the customer code rather than the name.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus through the filters in this order: first customer, last customer, first
    ''' voucher, last voucher, start date, end date, payment type, then branch or the print button.
    ''' F1 opens the same lookup as the field's button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Here sValues(0) is used because VOUCHER is the first column of this query. When bAdaToko is
    ''' set, the list is limited to vouchers whose TOKO equals sToko.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TPENERIMAANA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TPENERIMAANA", {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "VOUCHER DESC"}, {150, 100, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TPENERIMAANA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TPENERIMAANA", {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "VOUCHER DESC"}, {150, 100, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TPENERIMAANA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TPENERIMAANA", {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "VOUCHER DESC"}, {150, 100, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TPENERIMAANA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), "TPENERIMAANA", {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "VOUCHER DESC"}, {150, 100, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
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
            txtTipeBayar.Focus()
        End If
    End Sub

    Private Sub cboTipeBayar_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        ' The left join with the IS NULL test lists only payment types that have no
        ' MLOGIN_TIPEBAYAR row for the current user.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub cboTipeBayar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        ' The name label is looked up on every edit. A code with no match shows the default value
        ' passed to GetFieldValue.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Without branch controls, payment type is the last field, so Enter runs the report directly.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty branch field opens the lookup instead of printing. Only a filled field
    ''' triggers the print button.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each customer, branch and payment-type code field refreshes its name label from the master
    ''' table on every change, whether the code was typed or chosen from a prompt.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
#End Region
End Class
