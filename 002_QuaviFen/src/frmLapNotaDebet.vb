' A report form that fills the LHutangDagangDetil work table with debit-note payment rows and then
' opens the LNotaDebet report over it. The user sets a supplier range, voucher range, payment-date
' range, payment type and, when bAdaToko is set, a branch. Pressing Enter in each field moves
' focus to the next, and the last field triggers the print button. F1 or an editor button opens a
' ShowPrompt lookup whose chosen row is read back from sValues. The print handler must call
' CreateTempTable before the report opens, because the report reads the table that call has just
' rebuilt.
Imports BELREVEX.CELLULAR

Public Class frmLapNotaDebet
    ''' <summary>
    ''' Rebuilds the report's work table in two statements: a DELETE that empties it, then one
    ''' INSERT ... SELECT built from the form's filters. Any exception is shown in a message box and
    ''' swallowed, so the caller carries on and the report opens on whatever the table holds.
    ''' </summary>
    Private Sub CreateTempTable()
        Try
            Dim sGGroup1 As String = "''", sGGroup2 As String = "''", sGGroup3 As String = "''"
            Dim sGGab1 As String = "''", sGGab2 As String = "''", sGGab3 As String = "''"
            ' Each Select Case True takes only the first checked box of its group of seven, so
            ' CheckEdit0–6 set the first grouping level, 7–13 the second and 14–20 the third. If
            ' no box in a group is checked, the expression stays a constant literal and every row
            ' falls into one group at that level.
            Select Case True
                Case CheckEdit0.Checked : sGGab1 = "A.NO_NOTA"
                Case CheckEdit1.Checked : sGGab1 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
                Case CheckEdit2.Checked : sGGab1 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit3.Checked : sGGab1 = "IFNULL(B.REF,'')"
                Case CheckEdit4.Checked : sGGab1 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit5.Checked : sGGab1 = "CONCAT(A.SUPP, ' - ', MSUPPLIER.NAMA)"
                Case CheckEdit6.Checked : sGGab1 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select
            Select Case True
                Case CheckEdit7.Checked : sGGab2 = "A.NO_NOTA"
                Case CheckEdit8.Checked : sGGab2 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
                Case CheckEdit9.Checked : sGGab2 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit10.Checked : sGGab2 = "IFNULL(B.REF,'')"
                Case CheckEdit11.Checked : sGGab2 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit12.Checked : sGGab2 = "CONCAT(A.SUPP, ' - ', MSUPPLIER.NAMA)"
                Case CheckEdit13.Checked : sGGab2 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select
            Select Case True
                Case CheckEdit14.Checked : sGGab3 = "A.NO_NOTA"
                Case CheckEdit15.Checked : sGGab3 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
                Case CheckEdit16.Checked : sGGab3 = "IFNULL(B.VOUCHER,'')"
                Case CheckEdit17.Checked : sGGab3 = "IFNULL(B.REF,'')"
                Case CheckEdit18.Checked : sGGab3 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')"
                Case CheckEdit19.Checked : sGGab3 = "CONCAT(A.SUPP, ' - ', MSUPPLIER.NAMA)"
                Case CheckEdit20.Checked : sGGab3 = "IFNULL(MTIPEBAYAR.NAMA,'')"
            End Select

            ' GROUPn takes a year-first date so groups sort in time order, while SORTn keeps the
            ' day-first text for display. As text, day-first would put the 2nd of a later month
            ' before the 15th of an earlier one. Every other expression is copied unchanged.
            sGGroup1 = sGGab1 : sGGroup2 = sGGab2 : sGGroup3 = sGGab3
            If sGGab1 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')" Then sGGroup1 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            If sGGab2 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')" Then sGGroup2 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            If sGGab3 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')" Then sGGroup3 = "DATE_FORMAT(A.TGL,'%Y/%m/%d')"
            If sGGab1 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then sGGroup1 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"
            If sGGab2 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then sGGroup2 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"
            If sGGab3 = "DATE_FORMAT(B.TGL_BAYAR,'%d/%m/%Y')" Then sGGroup3 = "DATE_FORMAT(B.TGL_BAYAR,'%Y/%m/%d')"

            ' The table is emptied on each run, so it only ever holds the rows of the latest
            ' request.
            ExecuteSQL("DELETE FROM LHutangDagangDetil")
            ' The INSERT maps columns by position, not by alias. SORT3 lands in NAMA_GD, A.NO_NOTA
            ' in NO_FAKTUR, A.TGL in JTGL, A.NETTO in SALDO, the supplier name in SUPPLIER,
            ' NAMA_TIPEBAYAR in BAYAR_VIA and BIAYA in JUMLAH. Keep both lists in the same order
            ' when editing either.
            sSQL = "INSERT INTO LHutangDagangDetil(GROUP1,GROUP2,GROUP3,SORT1,SORT2,NAMA_GD,NO_FAKTUR,JTGL,SALDO,VOUCHER,REF,TGL_BAYAR,SUPP,SUPPLIER,TIPE_BAYAR," & _
                "BAYAR_VIA,BAYAR,LUNAS,DISC,JUMLAH)" & vbCrLf
            sSQL = sSQL & "SELECT " & sGGroup1 & " AS GROUP1," & sGGroup2 & " AS GROUP2," & sGGroup3 & " AS GROUP3," & sGGab1 & " AS SORT1," & _
                sGGab2 & " AS SORT2," & sGGab3 & " AS SORT3,A.NO_NOTA,A.TGL,A.NETTO,IFNULL(B.VOUCHER,'') AS VOUCHER,IFNULL(B.REF,'') AS REF," & vbCrLf
            ' TGL_BAYAR falls back to an empty string and BAYAR, DISC and BIAYA fall back to 0
            ' when a document has no matching debit-note line. LUNAS is always written as 'N'.
            sSQL = sSQL & "IFNULL(B.TGL_BAYAR,'') AS TGL_BAYAR,A.SUPP,MSUPPLIER.NAMA,IFNULL(B.TIPE_BAYAR,'') AS TIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "IFNULL(MTIPEBAYAR.NAMA,'') AS NAMA_TIPEBAYAR,IFNULL(B.BAYAR,0) AS BAYAR," & vbCrLf
            sSQL = sSQL & "'N' AS LUNAS,IFNULL(B.DISC,0) AS DISC,IFNULL(B.BIAYA,0) AS BIAYA FROM " & vbCrLf
            ' Derived table A joins source documents into one shape (NO_NOTA, TGL, SUPP, NETTO).
            ' Refund notes are summed per note from their detail rows, while return invoices take
            ' their header NETTO as it stands.
            sSQL = sSQL & "(SELECT RA.NO_NOTA,RA.TGL,RA.SUPP,SUM(RB.TOTAL) AS NETTO FROM TREFUNDBELIA RA INNER JOIN TREFUNDBELIB RB ON RA.NO_NOTA=RB.NO_NOTA " & vbCrLf
            sSQL = sSQL & "GROUP BY RA.NO_NOTA,RA.TGL,RA.SUPP " & vbCrLf
            sSQL = sSQL & "UNION ALL " & vbCrLf
            sSQL = sSQL & "SELECT RA.NO_FAKTUR AS NO_NOTA,RA.TGL,RA.SUPP,RA.NETTO FROM TRETURBELIA RA " & vbCrLf
            ' Only when sVersi is 4 or 5 is a third source added, with NILAI_PR as the amount.
            Select Case sVersi
                Case CType(4, eVersi), CType(5, eVersi)
                    sSQL = sSQL & "UNION ALL " & vbCrLf
                    sSQL = sSQL & "SELECT RA.NO_FAKTUR AS NO_NOTA,RA.TGL,RA.SUPP,RA.NILAI_PR AS NETTO FROM TPOTONGNOTASERVICE2 RA" & vbCrLf
            End Select
            sSQL = sSQL & ") A " & vbCrLf
            sSQL = sSQL & "INNER JOIN MSUPPLIER ON MSUPPLIER.KODE=A.SUPP" & vbCrLf
            ' Derived table B totals TB.DK per voucher, supplier, invoice and payment type, so one
            ' document can match several B rows and produce one output row per paying voucher.
            ' DISC and BIAYA are fixed at 0 here.
            sSQL = sSQL & "LEFT JOIN (SELECT TA.VOUCHER,TA.REF,TA.TGL AS TGL_BAYAR,TA.TOKO,TB.SUPP,TB.NAMA,TB.NO_FAKTUR,TB.TIPE_BAYAR," & vbCrLf
            sSQL = sSQL & "0 AS DISC,0 AS BIAYA,IFNULL(SUM(TB.DK),0) AS BAYAR FROM TNOTADEBETA TA " & vbCrLf
            sSQL = sSQL & "INNER JOIN TNOTADEBETB TB ON TA.VOUCHER=TB.VOUCHER" & vbCrLf
            sSQL = sSQL & "GROUP BY TA.VOUCHER,TA.REF,TA.TGL,TA.TOKO,TB.SUPP,TB.NAMA,TB.NO_FAKTUR,TB.TIPE_BAYAR)" & vbCrLf
            sSQL = sSQL & "B ON A.NO_NOTA=B.NO_FAKTUR " & vbCrLf
            sSQL = sSQL & "LEFT JOIN MTIPEBAYAR ON MTIPEBAYAR.KODE=B.TIPE_BAYAR " & vbCrLf
            ' Documents with a zero or negative amount are dropped before any user filter applies.
            sSQL = sSQL & "WHERE A.NETTO > 0" & vbCrLf
            ' Supplier filter. With both boxes empty there is no condition; with only the first
            ' filled, the match is exact. Otherwise a BETWEEN is used, so a "to" code of S9 with
            ' an empty "from" gives BETWEEN '' AND 'S9'. Quotes are doubled so the text stays
            ' inside the SQL literal.
            If Replace(txtSupp_d.Text, "'", "''") = "" And Replace(txtSupp_s.Text, "'", "''") = "" Then
            ElseIf Replace(txtSupp_d.Text, "'", "''") <> "" And Replace(txtSupp_s.Text, "'", "''") = "" Then
                sSQL = sSQL & "AND A.SUPP='" & Replace(txtSupp_d.Text, "'", "''") & "' " & vbCrLf
            Else
                sSQL = sSQL & "AND A.SUPP BETWEEN '" & Replace(txtSupp_d.Text, "'", "''") & "' AND '" & Replace(txtSupp_s.Text, "'", "''") & "' " & vbCrLf
            End If

            ' The voucher range follows the same three cases as the supplier range, compared
            ' against B.VOUCHER with NULL treated as empty.
            If Replace(txtFaktur_d.Text, "'", "''") = "" And Replace(txtFaktur_s.Text, "'", "''") = "" Then
            ElseIf Replace(txtFaktur_d.Text, "'", "''") <> "" And Replace(txtFaktur_s.Text, "'", "''") = "" Then
                sSQL = sSQL & "AND IFNULL(B.VOUCHER,'')='" & Replace(txtFaktur_d.Text, "'", "''") & "' " & vbCrLf
            Else
                sSQL = sSQL & "AND IFNULL(B.VOUCHER,'') BETWEEN '" & Replace(txtFaktur_d.Text, "'", "''") & "' AND '" & Replace(txtFaktur_s.Text, "'", "''") & "' " & vbCrLf
            End If
            ' The date range is always applied to B.TGL_BAYAR. A document with no matching
            ' debit-note row has a NULL payment date, which fails BETWEEN, so only paid documents
            ' reach the table.
            sSQL = sSQL & "AND DATE(B.TGL_BAYAR) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' The payment-type and branch filters are added only when their boxes hold text; an
            ' empty box means no condition.
            If Replace(txtTipeBayar.Text, "'", "''") <> "" Then
                sSQL = sSQL & "AND IFNULL(B.TIPE_BAYAR,'')='" & Replace(txtTipeBayar.Text, "'", "''") & "' " & vbCrLf
            End If
            If Replace(txtToko.Text, "'", "''") <> "" Then
                sSQL = sSQL & "AND IFNULL(B.TOKO,'')='" & Replace(txtToko.Text, "'", "''") & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Print button: rebuilds the work table, then opens the report with an empty filter string,
    ''' since all row selection has already happened in CreateTempTable.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sFilter As String = ""
        frmProgress2.Show()
        CreateTempTable()
        Dim sParam() As String = {"RangeTgl", "NamaPerusahaan"}
        ' The value array lines up with sParam by index: the day-first date range text goes to
        ' RangeTgl, and the company name read from MSYSTEM goes to NamaPerusahaan.
        Dim sValParam() As String = {Format(Me.dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(Me.dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}
        ShowReportRibbon(Application.StartupPath & "\Report\" & "LNotaDebet.repx", _
                                  sFilter, _
                                  sParam, _
                                  sValParam, _
                                  "Print Nota Debet", _
                                  False, True, "", "", Nothing, Nothing, eJTrans.Master, _
                                  "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapNotaDebet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    ''' <summary>
    ''' The date range defaults to the first of the current month through now. The branch label and
    ''' editors are hidden first and shown again only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapNotaDebet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton1.ImageIndex = 5
        Me.SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now


        Me.lblToko.Visible = False
        Me.txtToko.Visible = False
        Me.txtNamaToko.Visible = False
        If bAdaToko Then
            Me.lblToko.Visible = True
            Me.txtToko.Visible = True
            Me.txtNamaToko.Visible = True
        End If
        txtSupp_d.Focus()
    End Sub
    Private Sub frmLapNotaDebet_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' ShowPrompt returns True when a row is chosen and leaves its columns in sValues in SELECT
    ''' order, so index 1 is KODE. The supplier handlers below repeat this lookup.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus along the chain supp from → supp to → voucher from → voucher to → date
    ''' from → date to → payment type; F1 opens the same lookup as the button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
                    txtSupp_d.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
                    txtSupp_s.Text = sValues(1)
                End If
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is set, the voucher list is narrowed to vouchers of the current sToko and
        ' the fifth argument becomes True. The list is ordered newest first, and index 0 of the
        ' chosen row is VOUCHER.
        If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TNOTADEBETA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' "), "TNOTADEBETA", _
          New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, _
          New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TNOTADEBETA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' "), "TNOTADEBETA", _
                    New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, _
                    New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
                    txtFaktur_d.Text = sValues(0)
                End If
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TNOTADEBETA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' "), "TNOTADEBETA", _
          New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, _
          New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Faktur", "SELECT A.VOUCHER,A.REF,A.TGL FROM TNOTADEBETA A " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' "), "TNOTADEBETA", _
                    New String() {"Voucher", "Ref", "Tanggal"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "VOUCHER DESC"}, _
                    New Integer() {150, 100, 100}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
                    txtFaktur_s.Text = sValues(0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The date editors only pass focus on with Enter and offer no lookup.
    ''' </summary>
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
        ' The LEFT JOIN with B.KODE IS NULL lists only payment types that have no MLOGIN_TIPEBAYAR
        ' row for the logged-in user. Index 1 of the chosen row is KODE.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & Replace(ModulGlobal.sUserName, "'", "''") & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", _
            New String() {"Nama", "Kode"}, False, New String() {"KODE"}, _
            New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub cboTipeBayar_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        ' Each code change looks up the name in MTIPEBAYAR. An unknown or partly typed code yields
        ' the empty default, which clears the name label.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & Replace(txtTipeBayar.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Enter moves on to the branch field when branches are in use; otherwise it is the last field
    ''' and triggers the print button.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
             New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
             New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
             New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
             New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch box opens the lookup instead of printing; only a filled box
            ' starts the report.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
     New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
     New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.bukan_master, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The supplier and branch boxes refresh their name labels the same way, looking up MSUPPLIER
    ''' or MCABANG by the typed code on every change.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & Replace(txtSupp_s.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & Replace(txtSupp_d.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(txtToko.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

End Class
