' Builds and shows a detailed accounts-receivable report for a chosen date, customer and invoice
' range. The print button clears LHUTPUTDETIL and fills it through NewTempTable, and through
' NewSaldoAwal for some limit choices. It then opens the LNewPiutangDetil report, passing the
' range, company name, customer label and colour flag. NewTempTable first stages one row per
' document in LTEMPPIUTANGD with its in-period paid total. It then expands each staged row into
' LHUTPUTDETIL rows, one per payment line, or one blank-payment row. The other handlers set
' defaults and let the user pick customers, a salesman and invoice numbers by prompt or by key.
Imports BELREVEX.CELLULAR
Partial Public Class frmLapPiutangDagangDetil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Appends to LHUTPUTDETIL without clearing it, so the caller must empty that table first;
    ''' LTEMPPIUTANGD is cleared here before each of its staging passes.
    ''' </summary>
    Private Sub NewTempTable()
        Try
            ' sCriteria only names TGL and PELANGGAN, so it can serve as the WHERE clause of every
            ' source below that exposes those two columns, appended right after its FROM.
            Dim sCriteria As String = ""
            ' DATE() cuts the stored value to its day and the yyyy/MM/dd format drops the pickers'
            ' time part, so the period is compared by whole days.
            sCriteria &= "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'" & vbCrLf
            ' A blank upper customer code becomes 'ZZZ', so txtSupp_d "C01" with txtSupp_s blank
            ' gives PELANGGAN BETWEEN 'C01' AND 'ZZZ'; a blank lower code starts the range at ''.
            If txtSupp_s.Text = "" Then
                sCriteria &= "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sCriteria &= "AND PELANGGAN BETWEEN '" & SqlText(txtSupp_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "'" & vbCrLf
            End If
            ' Clearing the staging table first means only this run's documents are expanded by the
            ' detail insert below.
            ExecuteSQL("DELETE FROM LTEMPPIUTANGD")
            ' The first staging pass gathers receivable documents; LUNAS is fixed to 'N' and BAYAR
            ' is the total of payment lines dated inside the period.
            sSQL = "INSERT INTO LTEMPPIUTANGD(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,BAYAR,LUNAS)" & vbCrLf
            sSQL &= "SELECT T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF,T1.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,T1.NETTO,T1.BAYAR,'N' AS LUNAS FROM(" & vbCrLf
            ' Grouping on every source column with a LEFT JOIN yields one row per distinct
            ' document, and a document with no payment keeps BAYAR, DISC and BIAYA at 0 through
            ' IFNULL.
            sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.SALESMAN,A.NETTO,IFNULL(SUM(B.BAYAR),0) AS BAYAR,IFNULL(SUM(B.DISC),0) AS DISC,IFNULL(SUM(B.BIAYA),0) AS BIAYA FROM(" & vbCrLf
            sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TJUALA " & sCriteria & vbCrLf
            ' Only the first cboTransaksi choice adds opening receivables (SALDO read as NETTO)
            ' and the replacement-return documents to the sales invoices.
            If cboTransaksi.SelectedIndex = 0 Then
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,SALDO AS NETTO FROM TPIUTANGDAGANGAWAL " & sCriteria & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETURA " & sCriteria & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                ' Only positive TGANTIRETUR2A amounts count on this side; the negative ones are
                ' taken with their sign flipped in the credit-side pass further down.
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO FROM TGANTIRETUR2A " & sCriteria & " AND NETTO>0 " & vbCrLf
            End If
            sSQL &= ") A" & vbCrLf
            ' Payments are limited by their own date TGL_A to the same period, so a payment dated
            ' after dtTgl_s does not reduce BAYAR.
            sSQL &= "LEFT JOIN (SELECT NO_FAKTUR,BAYAR,DISC,BIAYA FROM TPENERIMAANB WHERE DATE(TGL_A) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            ' Documents with a blank invoice number, a blank customer or a zero amount are dropped
            ' before grouping.
            sSQL &= "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.PELANGGAN<>''" & vbCrLf
            sSQL &= "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.SALESMAN,A.NETTO" & vbCrLf
            sSQL &= ") T1 " & vbCrLf
            ' The inner join supplies NRELASI and drops any document whose customer code has no
            ' MPELANGGAN record.
            sSQL &= "INNER JOIN MPELANGGAN ON T1.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
            sSQL &= "WHERE T1.NETTO<>0" & vbCrLf
            ' The limit choice filters on the staged totals. With NETTO 1000 and BAYAR 400,
            ' choices 2 and 3 keep the row and choice 4 drops it; with BAYAR 1000 it is the
            ' reverse. Choices 0 and 1 add nothing, and SimpleButton1_Click never calls this
            ' method with choice 1.
            Select Case cboBatasan.SelectedIndex
                Case 0 'Semua Transaksi
                Case 1 'Saldo Awal
                    sSQL &= ""
                Case 2 'Saldo Outstanding
                    sSQL &= "AND T1.NETTO>T1.BAYAR" & vbCrLf
                Case 3 'Sld Outstanding+Sld Awal 
                    sSQL &= "AND T1.NETTO>T1.BAYAR" & vbCrLf
                Case 4 'Yang Sudah Lunas
                    sSQL &= "AND T1.BAYAR>=T1.NETTO" & vbCrLf
                Case Else

            End Select
            ' The invoice range uses the same blank-upper-bound rule as the customer range and is
            ' applied to the grouped rows.
            If txtFaktur_s.Text = "" Then
                sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
            Else
                sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
            End If
            ExecuteSQL(sSQL)

            ' Each staged document is joined to TPENERIMAANB without the date limit, so every
            ' payment line of the invoice is listed, although BAYAR above counted only in-period
            ' lines. A document with no payment gives one row with empty voucher fields and zero
            ' amounts.
            sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
            sSQL &= "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
            ' SORT1 and SORT2 are left blank. TGL_VOUCHER has no IFNULL and stays NULL when no
            ' payment matched. NTIPE_BAYAR is NULL when the payment type has no MTIPEBAYAR record.
            sSQL &= "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO,IFNULL(TB.VOUCHER,'') AS VOUCHER,"
            sSQL &= "TB.TGL_A AS TGL_VOUCHER,IFNULL(TB.REF_A,'') AS REF_VOUCHER,IFNULL(TB.TIPE_BAYAR,'') AS TIPE_BAYAR,"
            sSQL &= "(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=TB.TIPE_BAYAR) AS NTIPE_BAYAR,IFNULL(TB.FAKTUR_POT_NOTA,'') AS FAKTUR_POT_NOTA,IFNULL(TB.DISC1,0) AS DISC1,"
            sSQL &= "IFNULL(TB.DISC2,0) AS DISC2,IFNULL(TB.DISC3,0) AS DISC3,IFNULL(TB.DISC4,0) AS DISC4,IFNULL(TB.DISC5,0) AS DISC5,"
            sSQL &= "IFNULL(TB.DISC,0) AS TOTAL_DISC,IFNULL(TB.BAYAR,0) AS BAYAR,TA.LUNAS " & vbCrLf
            sSQL &= "FROM LTEMPPIUTANGD TA " & vbCrLf
            sSQL &= "LEFT JOIN "
            sSQL &= "TPENERIMAANB TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf
            ExecuteSQL(sSQL)

            ' This second pass must run after the insert above, because it reuses LTEMPPIUTANGD
            ' and clears it again.
            If cboTransaksi.SelectedIndex = 0 Then 'Jika Pilihan Transaksi Semua
                ExecuteSQL("DELETE FROM LTEMPPIUTANGD")
                ' Credit-side documents are staged the same way, but their settled amount is the
                ' in-period sum of TNOTAKREDITB.DK, and discount and cost are fixed at 0.
                sSQL = "INSERT INTO LTEMPPIUTANGD(NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,BAYAR,LUNAS)" & vbCrLf
                sSQL &= "SELECT T1.NO_FAKTUR,T1.TGL,T1.JTGL,T1.REF,T1.PELANGGAN AS RELASI,MPELANGGAN.NAMA AS NRELASI,T1.NETTO,T1.BAYAR,'N' AS LUNAS FROM(" & vbCrLf
                sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.SALESMAN,A.NETTO AS NETTO,IFNULL(SUM(B.DK),0) AS BAYAR,0 AS DISC,0 AS BIAYA FROM(" & vbCrLf
                ' Sales returns are taken as stored, with sCriteria as their WHERE.
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO AS NETTO FROM TRETURJUALA " & sCriteria & vbCrLf
                ' The refund select below takes the date and customer range of sCriteria. Its
                ' salesman is blank, JTGL equals TGL, and the amount is the sum of
                ' TREFUNDJUALB.TOTAL per note.
                sSQL &= "UNION ALL" & vbCrLf
                'Tambahan ini adalah REFUND JUAL 
                sSQL &= "SELECT * FROM (SELECT F1.NO_NOTA AS NO_FAKTUR,F1.TGL,F1.TGL AS JTGL,F1.REF,F1.PELANGGAN,'' AS SALESMAN,SUM(F2.TOTAL) AS NETTO FROM TREFUNDJUALA F1 INNER JOIN TREFUNDJUALB F2 ON F1.NO_NOTA=F2.NO_NOTA WHERE DATE(F1.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY F1.NO_NOTA,F1.TGL,F1.REF,F1.PELANGGAN) F " & sCriteria & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                'Tambahan ini adalah RETUR 3 ganti retur
                sSQL &= "SELECT NO_FAKTUR,TGL,JTGL,REF,PELANGGAN,SALESMAN,NETTO*-1 FROM TGANTIRETUR2A " & sCriteria & " AND NETTO<0 " & vbCrLf
                sSQL &= "UNION ALL" & vbCrLf
                ' JTGL is taken from TGL and the salesman is left blank for these documents.
                sSQL &= "SELECT NO_FAKTUR,TGL,TGL AS JTGL,REF,PELANGGAN,'' AS SALESMAN,NETTO AS NETTO FROM TGANTIUANGA " & sCriteria & vbCrLf

                sSQL &= ") A" & vbCrLf
                ' As in the first pass, only credit lines dated inside the period add to BAYAR.
                sSQL &= "LEFT JOIN (SELECT NO_FAKTUR,DK FROM TNOTAKREDITB WHERE DATE(TGL_A) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL &= "WHERE A.NO_FAKTUR<>'' AND A.NETTO<>0 AND A.PELANGGAN<>''" & vbCrLf
                sSQL &= "GROUP BY A.NO_FAKTUR,A.TGL,A.JTGL,A.REF,A.PELANGGAN,A.SALESMAN,A.NETTO" & vbCrLf
                sSQL &= ") T1 " & vbCrLf
                sSQL &= "INNER JOIN MPELANGGAN ON T1.PELANGGAN=MPELANGGAN.KODE" & vbCrLf
                sSQL &= "WHERE T1.NETTO<>0" & vbCrLf
                ' Here the limit compares the positive credit amount with the DK total; for
                ' example, a return of 250 with DK 250 passes choice 4 and fails choices 2 and 3.
                Select Case cboBatasan.SelectedIndex
                    Case 0 'Semua Transaksi
                    Case 1 'Saldo Awal
                        sSQL &= ""
                    Case 2 'Saldo Outstanding
                        sSQL &= "AND T1.NETTO>T1.BAYAR" & vbCrLf
                    Case 3 'Sld Outstanding+Sld Awal 
                        sSQL &= "AND T1.NETTO>T1.BAYAR" & vbCrLf
                    Case 4 'Yang Sudah Lunas
                        sSQL &= "AND T1.BAYAR>=T1.NETTO" & vbCrLf
                    Case Else

                End Select
                If txtFaktur_s.Text = "" Then
                    sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND 'ZZZ'" & vbCrLf
                Else
                    sSQL &= "AND T1.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "'" & vbCrLf
                End If
                ExecuteSQL(sSQL)

                sSQL = "INSERT INTO LHUTPUTDETIL(SORT1,SORT2,NO_FAKTUR,TGL,JTGL,REF,RELASI,NRELASI,NETTO,VOUCHER,TGL_VOUCHER,REF_VOUCHER,TIPE_BAYAR,NTIPE_BAYAR," & vbCrLf
                sSQL &= "FAKTUR_POT_NOTA,DISC1,DISC2,DISC3,DISC4,DISC5,TOTAL_DISC,BAYAR,LUNAS) " & vbCrLf
                ' NETTO is negated on its way into LHUTPUTDETIL, so a return staged as 250 appears
                ' as -250 beside the sales invoices, while BAYAR keeps the positive DK value.
                sSQL &= "SELECT '' AS SORT1,'' AS SORT2,TA.NO_FAKTUR,TA.TGL,TA.JTGL,TA.REF,TA.RELASI,TA.NRELASI,TA.NETTO*-1,IFNULL(TB.VOUCHER,'') AS VOUCHER,"
                sSQL &= "TB.TGL_A AS TGL_VOUCHER,IFNULL(TB.REF_A,'') AS REF_VOUCHER,IFNULL(TB.TIPE_BAYAR,'') AS TIPE_BAYAR,"
                ' Credit rows carry no discount detail, so FAKTUR_POT_NOTA is blank and every
                ' discount column is 0.
                sSQL &= "(SELECT NAMA FROM MTIPEBAYAR WHERE KODE=TB.TIPE_BAYAR) AS NTIPE_BAYAR,'' AS FAKTUR_POT_NOTA,0 AS DISC1,"
                sSQL &= "0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5,0 AS TOTAL_DISC,IFNULL(TB.DK,0) AS BAYAR,TA.LUNAS " & vbCrLf
                sSQL &= "FROM LTEMPPIUTANGD TA " & vbCrLf
                sSQL &= "LEFT JOIN "
                ' TNOTAKREDITB is joined without the date limit, giving one detail row per credit
                ' line of the document.
                sSQL &= "TNOTAKREDITB TB ON TA.NO_FAKTUR=TB.NO_FAKTUR" & vbCrLf

                ExecuteSQL(sSQL)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' LHUTPUTDETIL is cleared only here, so when choice 3 runs NewSaldoAwal and then NewTempTable,
    ''' the rows of both calls stay in the table for the report.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        'LHUTPUTDETIL
        ExecuteSQL("DELETE FROM LHUTPUTDETIL")

        ' Choice 1 runs only NewSaldoAwal, while choices 2 and 4 and any other index run only
        ' NewTempTable.
        If cboBatasan.SelectedIndex = 1 Then
            Call NewSaldoAwal()
        ElseIf cboBatasan.SelectedIndex = 2 Then
            Call NewTempTable()
        ElseIf cboBatasan.SelectedIndex = 3 Then
            Call NewSaldoAwal()
            Call NewTempTable()
        ElseIf cboBatasan.SelectedIndex = 4 Then
            Call NewTempTable()
        Else
            Call NewTempTable()
        End If

        Dim sRep As String = ""
        Dim sSupp As String = ""
        ' The label becomes "Semua Pelanggan" only when both codes are empty; if just one is
        ' filled, the other is still printed in the range text next to its looked-up name.
        If txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            sSupp = "Semua Pelanggan"
        Else
            sSupp = "Dari Pelanggan : " & txtSupp_d.Text & " [" & GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtSupp_d.Text) & "'", "NAMA", "") & "] s/d " & txtSupp_s.Text & " [" & GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "") & "]"
        End If

        ' Update repaints the progress label at once, so the message is visible before the report
        ' is loaded.
        frmProgress2.lblInfo.Text = "LOAD REPORT..."
        frmProgress2.lblInfo.Update()

        ' ParamName and ParamValue are matched by position, so both arrays must keep the same
        ' order and length.
        Dim ParamName As String() = {"RangeTgl", "NamaPerusahaan", "sSupp", "MERAH"}
        ' The range is printed as dd/MM/yyyy, the company name is read from MSYSTEM with no
        ' condition, and MERAH is "Y" or "N" from chkMerah.
        Dim ParamValue As String() = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString, sSupp, IIf(chkMerah.Checked, "Y", "N")}
        ShowReportRibbon(Application.StartupPath & "\Report\LNewPiutangDetil.repx", sRep, ParamName, ParamValue, "Print Piutang Dagang Detil", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapPiutangDagangDetil_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapPiutangDagangDetil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The period defaults to the first day of the current month through the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The store fields are hidden first and shown again only when bAdaToko is set.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapPiutangDagangDetil_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' The prompt selects NAMA, KODE, AL1, so sValues(1) is the customer code, not its name.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        ' Enter moves focus from the lower customer code to the upper one, and F1 opens the same
        ' prompt as the button.
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        ' Enter continues the focus chain to the salesman field, which in turn leads to the
        ' invoice range.
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        ' The name is looked up again on every change of the code, so typing a code and picking
        ' one both refresh it.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The list comes from TBELIA joined to MSUPPLIER and is limited to branch sToko only when
        ' bAdaToko is set; sValues(0) is NO_FAKTUR, the first selected column.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.CABANG='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the upper invoice number, and F1 opens the same list as the
            ' button.
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.CABANG='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.CABANG='" & SqlText(sToko) & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

End Class
