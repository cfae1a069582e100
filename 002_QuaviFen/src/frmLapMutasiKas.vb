' Builds a cash and bank movement report for the payment types open to the current user. The user
' picks an optional code range, an optional branch, dates and a layout, and can move through those
' fields with Enter. Running the report first empties the LKasBank table. Then, for each payment
' type, GetSaldoAwal totals everything dated before the start date, an opening row goes into
' LKasBank, and the period's movements are copied in from the same set of source tables. The
' report template then prints from LKasBank, with totals passed in as formula values. GetSaldoAwal
' and the click handler share the outer sSQL variable and read the form's date and branch controls
' directly, so each SQL string is rebuilt from its first assignment after the other method has
' used it.
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports BELREVEX
Public Class frmLapMutasiKas
    ''' <summary>
    ''' Read once, when the form is built. Only the payment type whose code matches this value also
    ''' receives the POS takings in the unions below.
    ''' </summary>
    Dim sTipeBayarPOS As String = CELLULAR.GetFieldValue("MSYSTEM", "", "TIPE_BAYAR_POS", "").ToString
    ''' <summary>
    ''' Field initializers run in declaration order, so sTipeBayarPOS is already set when this
    ''' lookup runs.
    ''' </summary>
    Dim sNamaTipeBayarPOS As String = CELLULAR.GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(sTipeBayarPOS) & "'", "NAMA", "").ToString
    ''' <summary>
    ''' Makes a value fit inside a single-quoted SQL literal by doubling each backslash and each
    ''' quote: O'Hara becomes O''Hara, and a\b becomes a\\b. Every value typed or picked on this
    ''' form passes through here before it is put into SQL.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function
    Private Sub cboTipeBayar_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar_d.ButtonClick
        ' The left join with the IS NULL test lists only the payment types that have no
        ' MLOGIN_TIPEBAYAR row for the current user. The click handler's NOT EXISTS query applies
        ' the same rule.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A" & _
                      " LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "'" & _
                      " WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' Index 1 is the second prompt column, Kode, so the code is stored here and the name
            ' is filled in by the EditValueChanged handler.
            txtTipeBayar_d.Text = sValues(1)
        End If
    End Sub
    Private Sub cboTipeBayar_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar_d.EditValueChanged
        ' Runs on every change, whether the code was typed or picked, so the name beside the code
        ' follows the code.
        txtNamaTipeBayar_d.Text = CELLULAR.GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar_d.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtTipeBayar_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar_d.KeyDown
        ' Key code 13 is Enter. Each Enter handler on this form moves focus to the next field in
        ' the order: first code, second code, limit mode, start date, end date, then branch or
        ' run.
        If e.KeyCode = 13 Then
            txtTipeBayar_s.Focus()
        End If
    End Sub
    Private Sub cboTipeBayar_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar_s.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A" & _
                      " LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlText(sUserName) & "'" & _
                      " WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtTipeBayar_s.Text = sValues(1)
        End If
    End Sub
    Private Sub cboTipeBayar_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar_s.EditValueChanged
        ' Same lookup as for the first code, feeding the second name box.
        txtNamaTipeBayar_s.Text = CELLULAR.GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar_s.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtTipeBayar_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar_s.KeyDown
        If e.KeyCode = 13 Then
            cboBatasan.Focus()
        End If
    End Sub
    Private Sub cboBatasan_KeyDown(sender As Object, e As KeyEventArgs) Handles cboBatasan.KeyDown
        If e.KeyCode = 13 Then
            dtTgl_d.Focus()
        End If
    End Sub
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = 13 Then
            dtTgl_s.Focus()
        End If
    End Sub
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = 13 Then
            ' Enter on the end date goes to the branch field only when branches are in use.
            ' Otherwise it starts the report at once.
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The union adds the company row from MSystem to the branch list, so the company's own
        ' code can be picked next to the branches.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        ' Key code 112 is F1, which always opens the branch prompt.
        If e.KeyCode = 112 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = 13 Then
            ' Enter on an empty branch opens the prompt. Enter on a filled branch runs the report.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' The name is looked up only in MCABANG.
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub frmLapMutasiKas_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Key code 27 is Escape.
        If e.KeyCode = 27 Then Me.Close()
    End Sub
    Private Sub frmLapMutasiKas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7
        ' The range defaults to the first day of the current month through today. A form opened
        ' mid-month therefore covers day 1 up to the present day.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' The branch controls are hidden first and then shown only when bAdaToko is set, so their
        ' visibility does not depend on the designer settings.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False : LabelControl11.Visible = False
        If bAdaToko = True Then lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True : LabelControl11.Visible = True
        txtTipeBayar_d.Focus()
    End Sub
    ''' <summary>
    ''' Returns the net balance (debits minus credits) of one payment type from all sources strictly
    ''' before the start date. For example, receipts of 500 and payments of 200 give 300. The
    ''' opening row and the header total in the click handler both use this value. It overwrites
    ''' sSQL.
    ''' </summary>
    Private Function GetSaldoAwal(ByVal sTipeBayar As String) As Double
        Try
            Dim dSaldoAwal As Double = 0
            ' A chosen branch keeps each source to its documents of that branch (CABANG); till takings
            ' (TPOS2A) carry no branch and stay in.
            Dim sCabang As String = IIf(bAdaToko And txtToko.Text <> "", " AND A.CABANG='" & SqlText(txtToko.Text) & "' ", "")
            ' A sum over no rows is NULL, and IFNULL turns that into 0, so a type with no earlier
            ' activity opens at 0.
            sSQL = "SELECT IFNULL((SUM(T1.DEBET)-SUM(T1.KREDIT)),0) AS AKHIR FROM(" & vbCrLf
            ' Supplier payments not drawn from a down payment are credits of BAYAR-DISC+BIAYA. For
            ' example, BAYAR 1000, DISC 50 and BIAYA 10 credit 960.
            sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,B.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CONCAT('PEMBAYARAN ke ',B.NAMA,' untuk Nota [',B.NO_FAKTUR,']') AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Payments offset against a supplier down payment take their payment type from the
            ' TUMBELI record, not from the payment line.
            sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,C.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CONCAT('PEMBAYARAN ke ',B.NAMA,' untuk Nota [',B.NO_FAKTUR,'] potong dari Uang Muka [',B.UANG_MUKA,']') AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMBELI C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Debit note amounts (DK) add to the balance. The credit note part further down
            ' subtracts them.
            sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,B.TIPE_BAYAR,B.DK AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA DEBET] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaDebetA A INNER JOIN TNotaDebetB B ON A.VOUCHER=B.VOUCHER WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Customer receipts mirror the supplier payments: plain receipts use the receipt
            ' line's type, and those offset against a customer down payment use the TUMJUAL
            ' record's type.
            sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,B.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CONCAT('PENERIMAAN dari ',B.NAMA,' Nota [',B.NO_FAKTUR,']') AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,C.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CONCAT('Nota [',B.NO_FAKTUR,'] di POTONG dari UANG MUKA ',B.NAMA,' [',B.UANG_MUKA,']') AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMJUAL C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,B.TIPE_BAYAR,0 AS DEBET,B.DK AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA KREDIT] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaKreditA A INNER JOIN TNotaKreditB B ON A.VOUCHER=B.VOUCHER WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Cash slips are split by JFORM: 1 counts as a debit and 2 as a credit, each taken per
            ' detail line.
            sSQL = sSQL & "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,A.TIPE_BAYAR,B.NILAI AS DEBET,0 AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,A.TIPE_BAYAR,0 AS DEBET,B.NILAI AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 AND DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' Down payments given to suppliers are credits and those received from customers are
            ' debits, both booked to the record's TIPE_BAYAR.
            sSQL = sSQL & "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('TITIP UANG MUKA ke ',B.NAMA) AS KET FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('TERIMA UANG MUKA dari ',B.NAMA) AS KET FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' The same down payment records are counted a second time under TIPE_BAYAR2. A record
            ' whose two type columns both equal the chosen code adds to that type twice.
            sSQL = sSQL & "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR2 AS TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('TITIP UANG MUKA ke ',B.NAMA) AS KET FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR2 AS TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('TERIMA UANG MUKA dari ',B.NAMA) AS KET FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            ' A transfer subtracts from its TIPE_BAYAR_D type and adds to its TIPE_BAYAR_S type. A
            ' transfer of 100 therefore moves the two balances by -100 and +100.
            sSQL = sSQL & "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_D AS TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('TRANSFER KAS/BANK ',A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_S AS TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('TRANSFER KAS/BANK ',A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
            ' POS takings are summed per invoice from their lines, and only invoices with STATUS
            ' 'BAYAR' count. They are added only when building the configured POS type.
            If sTipeBayarPOS = sTipeBayar Then
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT '" & SqlText(sNamaTipeBayarPOS) & "' AS NAMA,A.INV AS VOUCHER,A.INV AS NO_FAKTUR,A.TGL,'" & SqlText(sTipeBayarPOS) & "' AS TIPE_BAYAR,SUM(B.TOTAL) AS DEBET,0 AS KREDIT,CONCAT('[POS] ', A.INV) AS KET FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE DATE(A.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND A.STATUS='BAYAR' " & vbCrLf
                sSQL = sSQL & "GROUP BY A.INV,A.TGL" & vbCrLf
            End If
            sSQL = sSQL & ") T1" & vbCrLf & vbCrLf
            ' The inner join drops any movement whose type code is missing from MTipeBayar.
            sSQL = sSQL & "INNER JOIN MTipeBayar T2 ON T1.TIPE_BAYAR=T2.KODE " & vbCrLf
            ' T1.TGL can be the line's TGL_INPUT rather than the header date. A line therefore
            ' counts only when both its header date and its own date fall before the start date.
            sSQL = sSQL & "WHERE DATE(T1.TGL) < '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            sSQL = sSQL & "AND T1.TIPE_BAYAR='" & SqlText(sTipeBayar) & "'" & vbCrLf
            Dim dsAwal As New DataSet
            dsAwal = GetDataSet("AWAL", sSQL)
            ' The AKHIR value is converted implicitly to Double. No row leaves the balance at 0.
            If dsAwal.Tables("AWAL").Rows.Count > 0 Then dSaldoAwal = dsAwal.Tables("AWAL").Rows(0)("AKHIR")
            Return dSaldoAwal
        Catch ex As Exception
            ' Any failure while building or running the query gives an opening balance of 0, and
            ' the report carries on.
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Fills LKasBank with one opening row and the movement rows for each payment type, works out
    ''' the totals, and opens the chosen template. Errors are caught and shown in a message box.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        Try
            frmProgress2.Show()

            ' LKasBank is emptied at the start of every run, so its rows only ever come from the
            ' current run.
            sSQL = "DELETE FROM LKasBank" & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "SELECT * FROM MTIPEBAYAR A WHERE NOT EXISTS (SELECT 1 FROM MLOGIN_TIPEBAYAR B WHERE B.KODE=A.KODE AND B.UID='" & SqlText(sUserName) & "') " & vbCrLf
            ' With only the first code set, one type is reported. With both set, the range is
            ' inclusive and compared as text, so '10' sorts before '2'. With only the second code
            ' set, or neither, every type open to the current user is reported.
            If txtTipeBayar_d.Text <> "" And txtTipeBayar_s.Text = "" Then
                sSQL = sSQL & "AND KODE='" & SqlText(txtTipeBayar_d.Text) & "'" & vbCrLf
            ElseIf txtTipeBayar_d.Text <> "" And txtTipeBayar_s.Text <> "" Then
                sSQL = sSQL & "AND KODE BETWEEN '" & SqlText(txtTipeBayar_d.Text) & "' AND '" & SqlText(txtTipeBayar_s.Text) & "' " & vbCrLf
            End If

            Dim dsTipeBayar As New DataSet
            dsTipeBayar = GetDataSet("MTIPEBAYAR", sSQL)
            ' dAwal collects the opening balances of every type reported. dSaldoMutasi is filled
            ' after the loop.
            Dim dAwal As Double = 0 : Dim dSaldoMutasi As Double = 0
            ' This is the same branch filter that GetSaldoAwal builds for itself, applied here to
            ' the period queries.
            Dim sCabang As String = IIf(bAdaToko And txtToko.Text <> "", " AND A.CABANG='" & SqlText(txtToko.Text) & "' ", "")
            If dsTipeBayar.Tables("MTIPEBAYAR").Rows.Count > 0 Then
                For I As Integer = 0 To dsTipeBayar.Tables("MTIPEBAYAR").Rows.Count - 1
                    Dim sTipeBayar As String = dsTipeBayar.Tables("MTIPEBAYAR").Rows(I).Item("KODE").ToString
                    Dim sNamaTipeBayar As String = dsTipeBayar.Tables("MTIPEBAYAR").Rows(I).Item("NAMA").ToString

                    ' GetSaldoAwal overwrites sSQL, which is why each insert below starts with a
                    ' fresh assignment.
                    Dim dSaldoAwal As Double = GetSaldoAwal(sTipeBayar)
                    dAwal += dSaldoAwal

                    ' Limit mode 0 reports a date range with an opening row per type. Any other
                    ' mode reports one day: the end date is set to the start date, and no opening
                    ' row is written, although dAwal still includes the opening balance.
                    If cboBatasan.SelectedIndex = 0 Then
                        sSQL = "INSERT INTO LKasBank(SORT4,TIPE_BAYAR,NAMA_TIPEBAYAR,NAMA,VOUCHER,NO_FAKTUR,TGL,DEBET,KREDIT,AKHIR,KET) VALUES (" & vbCrLf
                        ' An opening row gets SORT4 'D' when the balance is zero or positive and
                        ' 'K' when it is negative. It is dated the day before the start date and
                        ' uses '-' for voucher and number.
                        sSQL = sSQL & "" & IIf(dSaldoAwal >= 0, "'D'", "'K'") & ",'" & SqlText(sTipeBayar) & "','" & SqlText(sNamaTipeBayar) & "','',"
                        sSQL = sSQL & "'-','-','" & dtTgl_d.DateTime.AddDays(-1).ToString("yyyy/MM/dd") & "',"
                        ' A positive balance goes in DEBET and a negative one, as a positive
                        ' number, in KREDIT. AKHIR always holds the absolute value. For example,
                        ' -250 gives DEBET 0, KREDIT 250 and AKHIR 250. Invariant culture keeps a
                        ' dot as the decimal separator, because a locale comma would break the
                        ' VALUES list.
                        sSQL = sSQL & "" & CDbl(IIf(dSaldoAwal >= 0, dSaldoAwal, 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL = sSQL & "" & CDbl(IIf(dSaldoAwal < 0, dSaldoAwal * -1, 0)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                        sSQL = sSQL & "" & CDbl(IIf(dSaldoAwal >= 0, dSaldoAwal, dSaldoAwal * -1)).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'SALDO AWAL')" & vbCrLf
                        ExecuteSQL(sSQL)
                    Else
                        ' This changes the visible end date control, so after a one-day run it
                        ' shows the start date.
                        dtTgl_s.DateTime = dtTgl_d.DateTime
                    End If

                    sSQL = "INSERT INTO LKasBank(SORT4,TIPE_BAYAR,NAMA_TIPEBAYAR,NAMA,VOUCHER,NO_FAKTUR,TGL,DEBET,KREDIT,AKHIR,KET)" & vbCrLf
                    ' Rows with DEBET 0 get SORT4 'K' and all others 'D'. AKHIR is each row's own
                    ' net amount, not a running balance.
                    sSQL = sSQL & "SELECT CASE WHEN T1.DEBET=0 THEN 'K' ELSE 'D' END AS TIPE,T1.TIPE_BAYAR,T2.NAMA AS NAMA_KASBANK,T1.NAMA,T1.VOUCHER,T1.NO_FAKTUR,T1.TGL AS TGL,T1.DEBET,T1.KREDIT,(T1.DEBET-T1.KREDIT) AS AKHIR,T1.KET FROM(" & vbCrLf
                    ' The period queries use the same sources and sign rules as GetSaldoAwal, but
                    ' BETWEEN includes both the start and end days.
                    sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,B.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CONCAT('PEMBAYARAN ke ',B.NAMA,' untuk Nota [',B.NO_FAKTUR,']') AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,C.TIPE_BAYAR,0 AS DEBET,(B.BAYAR-B.DISC+B.BIAYA) AS KREDIT,CONCAT('PEMBAYARAN ke ',B.NAMA,' untuk Nota [',B.NO_FAKTUR,'] potong dari Uang Muka [',B.UANG_MUKA,']') AS KET FROM TPembayaranA A INNER JOIN TPembayaranB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMBELI C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,B.TIPE_BAYAR,B.DK AS DEBET,0 AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA DEBET] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaDebetA A INNER JOIN TNotaDebetB B ON A.VOUCHER=B.VOUCHER WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,B.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CONCAT('PENERIMAAN dari ',B.NAMA,' Nota [',B.NO_FAKTUR,']') AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER WHERE IFNULL(B.UANG_MUKA,'')='' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,C.TIPE_BAYAR,(B.BAYAR-B.DISC+B.BIAYA) AS DEBET,0 AS KREDIT,CONCAT('Nota [',B.NO_FAKTUR,'] di POTONG dari UANG MUKA ',B.NAMA,' [',B.UANG_MUKA,']') AS KET FROM TPenerimaanA A INNER JOIN TPenerimaanB B ON A.VOUCHER=B.VOUCHER INNER JOIN TUMJUAL C ON IFNULL(B.UANG_MUKA,'')=C.NO_FAKTUR WHERE IFNULL(B.UANG_MUKA,'')<>'' AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.NAMA,B.VOUCHER,B.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,B.TIPE_BAYAR,0 AS DEBET,B.DK AS KREDIT,CASE WHEN B.KET='' THEN CONCAT('[NOTA KREDIT] ', B.NO_FAKTUR, ' ', B.NAMA) ELSE B.KET END AS KET FROM TNotaKreditA A INNER JOIN TNotaKreditB B ON A.VOUCHER=B.VOUCHER WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,A.TIPE_BAYAR,B.NILAI AS DEBET,0 AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=1 AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.PERINCIAN AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,IFNULL(B.TGL_INPUT,A.TGL) AS TGL,A.TIPE_BAYAR,0 AS DEBET,B.NILAI AS KREDIT,B.PERINCIAN AS KET FROM TKas A INNER JOIN TKasDetil B ON A.JFORM=B.JFORM AND A.NO_FAKTUR=B.NO_FAKTUR WHERE A.JFORM=2 AND DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('TITIP UANG MUKA ke ',B.NAMA) AS KET FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('TERIMA UANG MUKA dari ',B.NAMA) AS KET FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR2 AS TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('TITIP UANG MUKA ke ',B.NAMA) AS KET FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT B.NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR2 AS TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('TERIMA UANG MUKA dari ',B.NAMA) AS KET FROM TUMJUAL A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_D AS TIPE_BAYAR,0 AS DEBET,A.NILAI AS KREDIT,CONCAT('TRANSFER KAS/BANK ',A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT A.KET AS NAMA,A.NO_FAKTUR AS VOUCHER,A.NO_FAKTUR,A.TGL,A.TIPE_BAYAR_S AS TIPE_BAYAR,A.NILAI AS DEBET,0 AS KREDIT,CONCAT('TRANSFER KAS/BANK ',A.KET) AS KET FROM TTRANSFER_TIPEBAYAR A WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & sCabang & vbCrLf
                    If sTipeBayarPOS = sTipeBayar Then
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        ' POS takings are included only for the configured POS type, as in the
                        ' opening balance query.
                        sSQL = sSQL & "SELECT '" & SqlText(sNamaTipeBayarPOS) & "' AS NAMA,A.INV AS VOUCHER,A.INV AS NO_FAKTUR,A.TGL,'" & SqlText(sTipeBayarPOS) & "' AS TIPE_BAYAR,SUM(B.TOTAL) AS DEBET,0 AS KREDIT,CONCAT('[POS] ', A.INV) AS KET FROM TPOS2A A INNER JOIN TPOS2B B ON A.INV=B.INV WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' AND A.STATUS='BAYAR' " & vbCrLf
                        sSQL = sSQL & "GROUP BY A.INV,A.TGL" & vbCrLf
                    End If
                    sSQL = sSQL & ") T1" & vbCrLf & vbCrLf
                    sSQL = sSQL & "INNER JOIN MTipeBayar T2 ON T1.TIPE_BAYAR=T2.KODE " & vbCrLf
                    ' As in the opening balance, both the header date and the row's own date must
                    ' fall inside the range.
                    sSQL = sSQL & "WHERE DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
                    sSQL = sSQL & "AND T1.TIPE_BAYAR='" & SqlText(sTipeBayar) & "'" & vbCrLf
                    sSQL = sSQL & "ORDER BY T1.TIPE_BAYAR,T1.TGL " & vbCrLf
                    ExecuteSQL(sSQL)

                Next
            End If
            Dim sTipe As String = ""
            ' Nets every non-opening row in LKasBank across all reported types. Closing equals
            ' opening plus this amount: an opening balance of 1000 with movements of +500 and -200
            ' closes at 1300.
            dSaldoMutasi = CDbl(CELLULAR.GetFieldValue("LKasBank", "IFNULL(KET,'')<>'SALDO AWAL'", "IFNULL(SUM(DEBET-KREDIT),0) AS MUTASI", "MUTASI"))
            ' The header shows "Semua Tipe Bayar" only when the first code is empty. Otherwise it
            ' shows the first code's name, even when a range was given.
            If txtTipeBayar_d.Text = "" Then
                sTipe = "Semua Tipe Bayar"
            Else
                sTipe = txtNamaTipeBayar_d.Text
            End If
            ' Names and values are paired by position, so both arrays must keep the same order and
            ' length.
            Dim sFormulaName() As String = {"JUDUL", "SaldoAwal", "Awal", "Akhir", "TIPE", "TGL", "NamaPerusahaan"}
            ' SaldoAwal and Awal both receive the summed opening balance. The #,##0 format rounds
            ' to whole units. Layout index 1 adds "REKAP " to the title.
            Dim sFormulaValue() As String = {IIf(cboTipe.SelectedIndex = 1, "REKAP ", "") & "MUTASI KAS", Format(dAwal, "#,##0"), Format(dAwal, "#,##0"), Format(dAwal + dSaldoMutasi, "#,##0"), sTipe, Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
            ' Layout index 0 opens the detail template, and any other index opens the recap
            ' template.
            ShowReportRibbon(Application.StartupPath & "\Report\" & IIf(cboTipe.SelectedIndex = 0, "LMutasiKasBank.repx", "LRekapMutasiKasBank.repx"), "", sFormulaName, sFormulaValue, "Print Rekap Mutasi Kas", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        Catch ex As Exception
            MsgBox("Error at procedure : QueryKasBank" & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    Private Sub cboBatasan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBatasan.SelectedIndexChanged
        ' Limit mode 1 hides the end date, because a run in that mode sets the end date to the
        ' start date.
        If cboBatasan.SelectedIndex = 1 Then
            LabelControl5.Visible = False
            dtTgl_s.Visible = False
        Else
            LabelControl5.Visible = True
            dtTgl_s.Visible = True
        End If
    End Sub
End Class
