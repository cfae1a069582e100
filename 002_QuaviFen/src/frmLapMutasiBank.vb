' Builds a bank movement report. The user picks a range of payment type codes, a date range and,
' where branches are enabled, a branch; lookups fill in names as codes change. On SimpleButton1
' the table LKasBank is emptied. Then, for each chosen type, an opening balance from GetSaldoAwal
' and the period's transactions from many source tables are inserted into it. GetSaldoAkhir and
' the summed openings are then passed as formula values to a report layout. Both functions and the
' click handler reassign the shared sSQL string, so each statement must be built and run before
' the next call that writes to it.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Imports FN = BELREVEX.CELLULAR

Public Class frmLapMutasiBank
    ''' <summary>
    ''' Read once, when the form is created: the payment type code stored as TIPE_BAYAR_POS in
    ''' MSYSTEM. Queries that handle this code also pull paid POS invoices, so POS sales show as
    ''' debits on that type.
    ''' </summary>
    Dim sTipeBayarPOS As String = FN.GetFieldValue("MSYSTEM", "", "TIPE_BAYAR_POS", "").ToString
    ''' <summary>
    ''' Display name of the POS type, used as NAMA on the POS rows. It needs the field above to be
    ''' set first, which holds because fields are initialised in declaration order.
    ''' </summary>
    Dim sNamaTipeBayarPOS As String = FN.GetFieldValue("MTIPEBAYAR", "KODE='" & sTipeBayarPOS & "'", "NAMA", "").ToString

    ''' <summary>
    ''' Doubles each backslash and each single quote so the text can sit inside a quoted literal in
    ''' the concatenated SQL, and turns Nothing into "". For example, O'Ne\il becomes O''Ne\\il.
    ''' </summary>
    Private Function EscapeSql(ByVal sText As String) As String
        If sText Is Nothing Then Return ""
        Return sText.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub cboTipeBayar_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar_d.ButtonClick
        ' The LEFT JOIN matches only the current user's MLOGIN_TIPEBAYAR rows, and B.KODE IS NULL
        ' keeps the types with no such row. The list is therefore the type 2 payment types that
        ' are not listed for this user.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' WHERE A.TIPE='2' AND B.KODE IS NULL", "MTIPEBAYAR",
                      New String() {"Nama", "Kode"}, False, New String() {"KODE"},
                      New Integer() {300, 100},
                      New Boolean() {True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master, "", "") Then
            ' sValues is filled by ShowPrompt. Index 1 is read here, and the second column of the
            ' prompt's SELECT is KODE, so the box receives the code rather than the name.
            txtTipeBayar_d.Text = sValues(1)
        End If
    End Sub

    Private Sub cboTipeBayar_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar_d.EditValueChanged
        ' Runs on every edit, so the name box follows each keystroke. A code not found in
        ' MTIPEBAYAR gets the fallback passed as the last argument.
        txtNamaTipeBayar_d.Text = FN.GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar_d.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Enter walks the filters in order: from code, to code, start date, end date, then either the
    ''' branch box or the report button.
    ''' </summary>
    Private Sub txtTipeBayar_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtTipeBayar_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same filtered prompt as the from code box, so both ends of the range are picked
    ''' from the same list of types.
    ''' </summary>
    Private Sub cboTipeBayar_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar_s.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & EscapeSql(sUserName) & "' WHERE A.TIPE='2' AND B.KODE IS NULL", "MTIPEBAYAR",
                      New String() {"Nama", "Kode"}, False, New String() {"KODE"},
                      New Integer() {300, 100},
                      New Boolean() {True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master, "", "") Then
            txtTipeBayar_s.Text = sValues(1)
        End If
    End Sub

    Private Sub cboTipeBayar_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar_s.EditValueChanged
        ' Same name lookup as for the from code, applied to the to code box.
        txtNamaTipeBayar_s.Text = FN.GetFieldValue("MTIPEBAYAR", "KODE='" & EscapeSql(txtTipeBayar_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTipeBayar_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the start date moves to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With no branch filter (bAdaToko false), Enter on the end date starts the report through
    ''' PerformClick, exactly as a click on SimpleButton1 would.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The UNION ALL adds the company row from MSystem to the MCABANG branches, so the head
        ' office can be picked as well. Index 1 of sValues then holds either KODE or
        ' KODE_PERUSAHAAN.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG",
                New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                New Integer() {200, 100, 200},
                New Boolean() {True, True, True},
                enumMaster.BUKAN_MASTER,
                eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens it only while the box is empty and otherwise
    ''' runs the report, so a second Enter after choosing a branch starts the report.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG",
                New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                New Integer() {200, 100, 200},
                New Boolean() {True, True, True},
                enumMaster.BUKAN_MASTER,
                eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG",
                New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"},
                New Integer() {200, 100, 200},
                New Boolean() {True, True, True},
                enumMaster.BUKAN_MASTER,
                eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The name is looked up only in MCABANG, so a code taken from the MSystem row of the
        ' prompt gets the fallback value instead of a name.
        txtNamaToko.Text = FN.GetFieldValue("MCABANG", "KODE='" & EscapeSql(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub frmLapMutasiBank_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapMutasiBank_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from the main form's shared image list.
        Me.SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton1.ImageIndex = 5
        Me.SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch controls start hidden and are shown only when bAdaToko is set. The same flag
        ' decides where Enter on the end date goes.
        Me.lblToko.Visible = False
        Me.txtToko.Visible = False
        Me.txtNamaToko.Visible = False
        Me.LabelControl11.Visible = False
        If bAdaToko Then
            Me.lblToko.Visible = True
            Me.txtToko.Visible = True
            Me.txtNamaToko.Visible = True
            Me.LabelControl11.Visible = True
        End If

        ' Puts the cursor in the first field of the Enter chain.
        txtTipeBayar_d.Focus()
    End Sub

    ''' <summary>
    ''' Returns one payment type's balance before the start date: debit minus credit, summed over
    ''' every source row dated before dtTgl_d. Each UNION ALL branch maps one source table onto the
    ''' shared columns NAMA to KET, with DEBET or KREDIT set to 0 depending on direction. IFNULL
    ''' gives 0 when nothing matches, and the Catch also returns 0, so a failed query looks like a
    ''' zero balance.
    ''' </summary>
    Private Function GetSaldoAwal(sTipeBayar As String) As Double
        Try
            Dim dAwal As Double = 0

            ' The amount used for payments and receipts is BAYAR - DISC + BIAYA; for example, 1000
            ' - 50 + 20 = 970.
            sSQL = "SELECT IFNULL((SUM(T1.DEBET)-SUM(T1.KREDIT)),0) AS AKHIR FROM(" & vbCrLf
            ' Payments with no down payment link are credits to their own TIPE_BAYAR.
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,B.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[PEMBAYARAN] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Payments that apply a purchase down payment become debits to the TIPE_BAYAR of the
            ' TUMBELI row they name. The TUMBELI branch below credits that same type, so a 500
            ' down payment applied in full nets 0 on it.
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,C.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[PEMBAYARAN] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMBELI C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Debit notes add B.DK as a debit; the credit note branch below subtracts B.DK.
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,B.TIPE_BAYAR,B.DK AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA DEBET] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaDebetA A INNER JOIN TNotaDebetB B ON A.VOUCHER=B.VOUCHER WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Receipts with no down payment link are debits to their own TIPE_BAYAR.
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,B.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[PENERIMAAN] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Receipts that apply a sales down payment become credits to the TUMJUAL row's type,
            ' offsetting the debit from the TUMJUAL branch.
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,C.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[PENERIMAAN] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMJUAL C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,B.TIPE_BAYAR,0 AS DEBET,B.DK AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA KREDIT] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaKreditA A INNER JOIN TNotaKreditB B ON A.VOUCHER=B.VOUCHER WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Each TKasDetil line counts separately, matched on both JFORM and NO_FAKTUR. JFORM 1
            ' lines are debits and JFORM 2 lines are credits, both on the header's TIPE_BAYAR.
            sSQL &= "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,B.NILAI AS DEBET,0 AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,0 AS DEBET,B.NILAI AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('[UANG MUKA PEMBELIAN] ', A.NO_FAKTUR, ' ', B.NAMA) AS KET FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('[UANG MUKA PENJUALAN] ', A.NO_FAKTUR, ' ', B.NAMA) AS KET FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Each transfer row appears twice: as a credit on TIPE_BAYAR_D and as a debit on
            ' TIPE_BAYAR_S. Moving 300 therefore gives -300 on one type and +300 on the other.
            sSQL &= "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_D AS TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('[TRANSFER KAS/BANK] ', ' ', A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_S AS TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('[TRANSFER KAS/BANK] ', ' ', A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' POS
            If sTipeBayarPOS = sTipeBayar Then
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT '" & EscapeSql(sNamaTipeBayarPOS) & "' AS NAMA,A.INV AS VOUCHER,A.INV AS NO_FAKTUR,A.TGL,'" & sTipeBayarPOS & "' AS TIPE_BAYAR,SUM(B.TOTAL) AS DEBET,0 AS KREDIT,CONCAT('[POS] ', A.INV) AS KET FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND A.STATUS='BAYAR' " & vbCrLf
                sSQL &= "GROUP BY A.INV,A.TGL" & vbCrLf
            End If
            ' End POS
            sSQL &= ") T1" & vbCrLf & vbCrLf
            ' The outer filter keeps only type 2 payment types and the requested code. Its date
            ' bound repeats the one inside each branch.
            sSQL &= "INNER JOIN MTipeBayar T2 ON T1.TIPE_BAYAR=T2.KODE " & vbCrLf
            sSQL &= "WHERE T2.TIPE=2" & vbCrLf
            sSQL &= "AND DATE(T1.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "AND T1.TIPE_BAYAR='" & sTipeBayar & "'" & vbCrLf

            Dim dsAwal As New DataSet
            ' An aggregate with no GROUP BY returns one row even when T1 is empty. The IFNULL then
            ' makes AKHIR 0 rather than a null that the Double assignment would reject.
            dsAwal = GetDataSet("AWAL", sSQL)
            If dsAwal.Tables("AWAL").Rows.Count > 0 Then
                dAwal = dsAwal.Tables("AWAL").Rows(0).Item("AKHIR")
            End If

            Return dAwal
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the net movement (debit minus credit) from dtTgl_d to dtTgl_s inclusive. It covers
    ''' every type 2 type not blocked for the user, or only the from code when one is entered; the
    ''' to code is not read here. Unlike GetSaldoAwal, it always adds the POS branch. It returns 0
    ''' on no rows or on error. It reads dtTgl_s at call time, so it must run after the click
    ''' handler's loop, which may change that date.
    ''' </summary>
    Private Function GetSaldoAkhir() As Double
        Try
            Dim dAkhir As Double = 0

            sSQL = "SELECT IFNULL((SUM(T1.DEBET)-SUM(T1.KREDIT)),0) AS AKHIR FROM(" & vbCrLf
            ' The same source branches as the opening balance, but bounded by BETWEEN, which
            ' counts both the start and end days.
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,B.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[PEMBAYARAN] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,C.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[PEMBAYARAN] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMBELI C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,B.TIPE_BAYAR,B.DK AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA DEBET] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaDebetA A INNER JOIN TNotaDebetB B ON A.VOUCHER=B.VOUCHER WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,B.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[PENERIMAAN] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,C.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[PENERIMAAN] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMJUAL C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,A.TGL,B.TIPE_BAYAR,0 AS DEBET,B.DK AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA KREDIT] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaKreditA A INNER JOIN TNotaKreditB B ON A.VOUCHER=B.VOUCHER WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,B.NILAI AS DEBET,0 AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,0 AS DEBET,B.NILAI AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('[UANG MUKA PEMBELIAN] ', A.NO_FAKTUR, ' ', B.NAMA) AS KET FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('[UANG MUKA PENJUALAN] ', A.NO_FAKTUR, ' ', B.NAMA) AS KET FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_D AS TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('[TRANSFER KAS/BANK] ', ' ', A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_S AS TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('[TRANSFER KAS/BANK] ', ' ', A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            ' POS
            sSQL &= "UNION ALL" & vbCrLf
            ' Added unconditionally here. The outer type filter still drops these rows when a from
            ' code other than the POS code is entered.
            sSQL &= "SELECT '" & EscapeSql(sNamaTipeBayarPOS) & "' AS NAMA,A.INV AS VOUCHER,A.INV AS NO_FAKTUR,A.TGL,'" & sTipeBayarPOS & "' AS TIPE_BAYAR,SUM(B.TOTAL) AS DEBET,0 AS KREDIT,CONCAT('[POS] ', A.INV) AS KET FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND A.STATUS='BAYAR' " & vbCrLf
            sSQL &= "GROUP BY A.INV,A.TGL" & vbCrLf
            ' End POS
            sSQL &= ") T1" & vbCrLf & vbCrLf
            sSQL &= "INNER JOIN MTipeBayar T2 ON T1.TIPE_BAYAR=T2.KODE " & vbCrLf
            sSQL &= "WHERE T2.TIPE=2" & vbCrLf
            sSQL &= "AND DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            ' Only the from code narrows the total; when it is empty, all permitted types are
            ' summed together.
            If txtTipeBayar_d.Text <> "" Then
                sSQL &= "AND T1.TIPE_BAYAR='" & EscapeSql(txtTipeBayar_d.Text) & "'" & vbCrLf
            End If
            ' Drops types listed for the current user in MLOGIN_TIPEBAYAR, matching the type list
            ' and the prompts.
            sSQL &= "AND NOT EXISTS (SELECT 1 FROM MLOGIN_TIPEBAYAR B WHERE B.KODE=T1.TIPE_BAYAR AND B.UID='" & EscapeSql(sUserName) & "')" & vbCrLf

            Dim dsAkhir As New DataSet
            dsAkhir = GetDataSet("AKHIR", sSQL)
            If dsAkhir.Tables("AKHIR").Rows.Count > 0 Then
                dAkhir = dsAkhir.Tables("AKHIR").Rows(0).Item("AKHIR")
            End If

            Return dAkhir
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Fills LKasBank and opens the report. Types are read first, then each type gets its opening
    ''' balance, an optional opening row and its detail rows. The period movement comes last, and
    ''' the formula values are built from both totals.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            ' The progress form is shown before the long series of queries starts.
            frmProgress2.Show()

            ' LKasBank is emptied first so the report only shows rows written by this run.
            sSQL = "DELETE FROM LKasBank" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "SELECT * FROM MTIPEBAYAR A WHERE TIPE='2' AND NOT EXISTS (SELECT 1 FROM MLOGIN_TIPEBAYAR B WHERE B.KODE=A.KODE AND B.UID='" & EscapeSql(sUserName) & "') " & vbCrLf
            ' Only a from code gives an exact match. Both codes give an inclusive text range, so
            ' 01 to 05 includes 03. With no from code, every TIPE 2 type open to the current user is listed.
            If txtTipeBayar_d.Text <> "" And txtTipeBayar_s.Text = "" Then
                sSQL &= "AND KODE='" & EscapeSql(txtTipeBayar_d.Text) & "'" & vbCrLf
            ElseIf txtTipeBayar_d.Text <> "" And txtTipeBayar_s.Text <> "" Then
                sSQL &= "AND KODE BETWEEN '" & EscapeSql(txtTipeBayar_d.Text) & "' AND '" & EscapeSql(txtTipeBayar_s.Text) & "' " & vbCrLf
            End If
            Dim ds As New DataSet
            ds = GetDataSet("MTIPEBAYAR", sSQL)
            ' Running total of every listed type's opening balance; later shown as SaldoAwal and
            ' Awal and used as the base of Akhir.
            Dim dTotalAwal As Double = 0
            If ds.Tables("MTIPEBAYAR").Rows.Count > 0 Then
                For a As Integer = 0 To ds.Tables("MTIPEBAYAR").Rows.Count - 1
                    Dim dsTipeBayar As String = ds.Tables("MTIPEBAYAR").Rows(a).Item("KODE").ToString
                    Dim sNamaTipeBayar As String = ds.Tables("MTIPEBAYAR").Rows(a).Item("NAMA").ToString
                    ' GetSaldoAwal reassigns the shared sSQL, so the INSERT statements below are
                    ' built only after it returns.
                    Dim dSaldoAwal As Double = GetSaldoAwal(dsTipeBayar)
                    dTotalAwal += dSaldoAwal

                    ' With cboBatasan at index 0, each type gets a SALDO AWAL row dated the day
                    ' before the start date, placing it ahead of the period's rows.
                    If cboBatasan.SelectedIndex = 0 Then
                        sSQL = "INSERT INTO LKasBank(SORT4,TIPE_BAYAR,NAMA_TIPEBAYAR,NAMA,VOUCHER,NO_FAKTUR,TGL,DEBET,KREDIT,AKHIR,KET) VALUES (" & vbCrLf
                        ' The sign chooses SORT4 and the columns. For example, -250 gives 'K',
                        ' DEBET 0, KREDIT 250 and AKHIR 250, while 400 gives 'D', DEBET 400,
                        ' KREDIT 0 and AKHIR 400. AKHIR holds the absolute value, and SORT4 holds
                        ' the direction.
                        sSQL &= "" & IIf(dSaldoAwal >= 0, "'D'", "'K'") & ",'" & dsTipeBayar & "','" & EscapeSql(sNamaTipeBayar) & "','',"
                        ' InvariantCulture writes the numbers with '.' as the decimal point
                        ' whatever the user's regional settings, so the SQL stays parseable.
                        sSQL &= "'-','-','" & dtTgl_d.DateTime.AddDays(-1).ToString("yyyy/MM/dd") & "'," & _
                                CDbl(IIf(dSaldoAwal >= 0, dSaldoAwal, 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                                CDbl(IIf(dSaldoAwal < 0, dSaldoAwal * -1, 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & _
                                CDbl(IIf(dSaldoAwal >= 0, dSaldoAwal, dSaldoAwal * -1)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'SALDO AWAL')" & vbCrLf
                        ExecuteSQL(sSQL)
                    Else
                        ' Otherwise, the end date is forced to the start date, so the detail rows
                        ' and GetSaldoAkhir cover that single day. The control keeps this value
                        ' after the report.
                        dtTgl_s.DateTime = dtTgl_d.DateTime
                    End If

                    sSQL = "INSERT INTO LKasBank(SORT4,TIPE_BAYAR,NAMA_TIPEBAYAR,NAMA,VOUCHER,NO_FAKTUR,TGL,DEBET,KREDIT,AKHIR,KET)" & vbCrLf
                    ' For each row, SORT4 is 'K' when DEBET is 0 and 'D' otherwise, and AKHIR is
                    ' that row's own DEBET - KREDIT, not a running balance.
                    sSQL &= "SELECT CASE WHEN T1.DEBET=0 THEN 'K' ELSE 'D' END AS TIPE,T1.TIPE_BAYAR,T2.NAMA AS NAMA_KASBANK,T1.NAMA,T1.VOUCHER,T1.NO_FAKTUR,T1.TGL AS TGL,T1.DEBET,T1.KREDIT,(T1.DEBET-T1.KREDIT) AS AKHIR,T1.KET FROM(" & vbCrLf
                    ' In this branch TGL is B.TGL_INPUT, while the inner filter tests A.TGL and
                    ' the outer filter tests T1.TGL. A line is kept only when both its header date
                    ' and its input date fall within the range.
                    sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,B.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[PEMBAYARAN] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    ' For rows tied to a down payment, the default KET names the down payment
                    ' number from UANG_MUKA rather than the invoice.
                    sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,C.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[UANG MUKA PEMBELIAN] ', IFNULL(B.UANG_MUKA,''), ' ', B.NAMA) ELSE B.KET END AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMBELI C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,B.TIPE_BAYAR,B.DK AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA DEBET] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaDebetA A INNER JOIN TNotaDebetB B ON A.VOUCHER=B.VOUCHER WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,B.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[PENERIMAAN] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,C.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[UANG MUKA PENJUALAN] ', IFNULL(B.UANG_MUKA,''), ' ', B.NAMA) ELSE B.KET END AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMJUAL C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,B.TGL_INPUT AS TGL,B.TIPE_BAYAR,0 AS DEBET,B.DK AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA KREDIT] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaKreditA A INNER JOIN TNotaKreditB B ON A.VOUCHER=B.VOUCHER WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Cash lines also take the detail's TGL_INPUT as their date, so they face the
                    ' same double date test.
                    sSQL &= "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,B.TGL_INPUT AS TGL,A.TIPE_BAYAR,B.NILAI AS DEBET,0 AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,B.TGL_INPUT AS TGL,A.TIPE_BAYAR,0 AS DEBET,B.NILAI AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    ' Down payment and transfer rows keep the header date A.TGL, so for them the
                    ' inner and outer date filters test the same value.
                    sSQL &= "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('[UANG MUKA PEMBELIAN] ', A.NO_FAKTUR, ' ', B.NAMA) AS KET FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('[UANG MUKA PENJUALAN] ', A.NO_FAKTUR, ' ', B.NAMA) AS KET FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_D AS TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('[TRANSFER KAS/BANK] ', ' ', A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_S AS TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('[TRANSFER KAS/BANK] ', ' ', A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
                    ' POS
                    If sTipeBayarPOS = dsTipeBayar Then
                        sSQL &= "UNION ALL" & vbCrLf
                        sSQL &= "SELECT '" & EscapeSql(sNamaTipeBayarPOS) & "' AS NAMA,A.INV AS VOUCHER,A.INV AS NO_FAKTUR,A.TGL,'" & sTipeBayarPOS & "' AS TIPE_BAYAR,SUM(B.TOTAL) AS DEBET,0 AS KREDIT,CONCAT('[POS] ', A.INV) AS KET FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND A.STATUS='BAYAR' " & vbCrLf
                        sSQL &= "GROUP BY A.INV,A.TGL" & vbCrLf
                    End If
                    ' End POS
                    sSQL &= ") T1" & vbCrLf & vbCrLf
                    sSQL &= "INNER JOIN MTipeBayar T2 ON T1.TIPE_BAYAR=T2.KODE " & vbCrLf
                    sSQL &= "WHERE T2.TIPE=2" & vbCrLf
                    sSQL &= "AND DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                    ' Restricting T1 to the current loop type means each pass inserts only that
                    ' type's rows, so no row is written twice across passes.
                    sSQL &= "AND T1.TIPE_BAYAR='" & dsTipeBayar & "'" & vbCrLf
                    sSQL &= "ORDER BY T1.TIPE_BAYAR,T1.TGL " & vbCrLf
                    ExecuteSQL(sSQL)
                Next
            End If

            Dim tipebayar As String = ""
            ' dDebet is the summed opening balance and dKredit the period movement. The report's
            ' Akhir is their sum; for example, 1000000 and -250000 give 750000, formatted with
            ' grouping as 750,000 under a comma culture.
            Dim dDebet As Double = dTotalAwal
            Dim dKredit As Double = GetSaldoAkhir()
            ' With no from code, the header reads "Semua Tipe Bayar"; otherwise it shows the
            ' looked-up name of the from code.
            If txtTipeBayar_d.Text = "" Then
                tipebayar = "Semua Tipe Bayar"
            Else
                tipebayar = txtNamaTipeBayar_d.Text
            End If

            Dim sFormula() As String = {"JUDUL", "SaldoAwal", "Awal", "Akhir", "TIPE", "TGL", "NamaPerusahaan"}
            ' cboTipe at index 1 prefixes the title with "REKAP ". The "#,##0" format rounds to
            ' whole units and uses the current culture's group separator.
            Dim sValue() As String = {IIf(cboTipe.SelectedIndex = 1, "REKAP ", "") & "MUTASI BANK",
                                     Format(dDebet, "#,##0"),
                                     Format(dDebet, "#,##0"),
                                     Format(dDebet + dKredit, "#,##0"),
                                     tipebayar,
                                     Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"),
                                     FN.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
            ' cboTipe at index 0 opens the detail layout and any other index opens the recap
            ' layout, both from the Report folder under the application's start path.
            ShowReportRibbon(Application.StartupPath & "\Report\" & IIf(cboTipe.SelectedIndex = 0, "LMutasiKasBank.repx", "LRekapMutasiKasBank.repx"), "", sFormula, sValue, "Print Rekap Mutasi Bank",
                             False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        Catch ex As Exception
            ' Any exception from the steps above ends here. Rows already inserted into LKasBank
            ' stay until the next run deletes them.
            MsgBox("Error at procedure : QueryKasBank" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Index 1 hides the end date, matching the single-day mode in which the click handler copies
    ''' the start date into dtTgl_s.
    ''' </summary>
    Private Sub cboBatasan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBatasan.SelectedIndexChanged
        If cboBatasan.SelectedIndex = 1 Then
            Me.LabelControl5.Visible = False
            Me.dtTgl_s.Visible = False
        Else
            Me.LabelControl5.Visible = True
            Me.dtTgl_s.Visible = True
        End If
    End Sub
End Class
