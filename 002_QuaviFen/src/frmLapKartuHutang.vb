' Builds a supplier payables ledger report for one supplier over a date range, optionally narrowed
' to one branch. SimpleButton1 calls createTempTable, which empties the LKARTUHUTANG work table.
' SaldoAwal then inserts one opening-balance row, tagged VOUCHER 'AWAL', from everything dated
' before the start date. createTempTable reads that balance back and appends each movement in the
' range with a running balance, and LKartuHutang.repx is shown over the table. Every query is
' built in the shared sSQL variable, so each method overwrites it; the remaining handlers only
' pick supplier and branch codes and move focus.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX

Public Class frmLapKartuHutang
    Dim sBarang As String = ""
    ''' <summary>
    ''' Holds the latest running balance as display text; createTempTable updates it after each
    ''' inserted row.
    ''' </summary>
    Dim Akhir As String = ""
    ''' <summary>
    ''' Escapes text for a single-quoted SQL literal by doubling backslashes and single quotes, so
    ''' it's becomes it''s and a\b becomes a\\b; every value spliced into the queries below goes
    ''' through it.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function
    ''' <summary>
    ''' Computes the opening balance as all debits minus all credits dated before dtTgl_d and stores
    ''' it as the AWAL row that createTempTable reads back, so it must run after the table is
    ''' cleared and before range rows are added.
    ''' </summary>
    Private Sub SaldoAwal()
        Try
            ' An aggregate with no GROUP BY returns exactly one row, so an AWAL row is written
            ' even when the supplier has no earlier history; IFNULL turns the empty sums into 0 in
            ' that case.
            sSQL = "SELECT IFNULL(SUM(T1.DEBET),0) AS DEBET,IFNULL(SUM(T1.KREDIT),0) AS KREDIT,IFNULL(SUM(T1.DEBET)-SUM(T1.KREDIT),0) AS SALDO FROM (" & vbCrLf
            ' Each union branch maps one source onto the common columns: opening payables and
            ' purchases raise the debt as DEBET, while payments, returns and refunds lower it as
            ' KREDIT.
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS DEBET,0 AS KREDIT FROM THUTANGDAGANGAWAL A WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Payment rows take their date from the payment header D, not the invoice, so a
            ' payment is placed by when it was paid, while JTGL keeps the invoice due date; KREDIT
            ' counts the discount together with the amount paid.
            sSQL &= "SELECT A.CABANG,A.SUPP,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS DEBET,C.BAYAR+C.DISC AS KREDIT FROM THUTANGDAGANGAWAL A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' A purchase contributes one row whose DEBET is the sum of its line totals.
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,SUM(B.TOTAL) AS DEBET,0 AS KREDIT FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "GROUP BY A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SUPP" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Joining TBELIB to reach the payments yields one copy per purchase line; DISTINCT
            ' folds these back so a payment on an invoice with three lines is not counted three
            ' times.
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS DEBET,C.BAYAR+C.DISC AS KREDIT FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS DEBET, SUM(B.TOTAL)AS KREDIT FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "GROUP BY A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SUPP" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Debit notes recorded against a return add back to the debt as DEBET from C.DK, dated
            ' by the note header.
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,C.DK AS DEBET,0 AS KREDIT FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Refunds have no due date, so their own date fills JTGL; the credit is HARGA_LAMA
            ' minus HARGA per line, summed per note.
            sSQL &= "SELECT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS DEBET, SUM(B.HARGA_LAMA-B.HARGA)AS KREDIT FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "GROUP BY A.TGL,A.NO_NOTA,A.REF,A.SUPP" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            ' Debit notes on refunds are matched by the refund's NO_NOTA against
            ' TNOTADEBETB.NO_FAKTUR.
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,D.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,C.DK AS DEBET,0 AS KREDIT FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TNOTADEBETB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= ")T1 " & vbCrLf
            ' Strictly earlier than the start date, so a movement on the start date itself is
            ' listed in the range rows rather than folded into the opening balance.
            sSQL &= "WHERE DATE(T1.TGL)<'" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "'" & vbCrLf
            ' The branch filter applies only when branches are enabled and one is chosen; an empty
            ' code means all branches.
            If bAdaToko = True And txtToko.Text <> "" Then
                sSQL &= "AND T1.CABANG='" & SqlText(txtToko.Text) & "'" & vbCrLf
            End If
            Dim ds As New DataSet
            ds = GetDataSet("LKARTUHUTANG", sSQL)
            If ds.Tables("LKARTUHUTANG").Rows.Count > 0 Then
                ' Date and reference columns are empty strings on this row; createTempTable finds
                ' it again by VOUCHER = 'AWAL'.
                sSQL = "INSERT INTO LKARTUHUTANG(TGL,JTGL,BUKTI,REF,VOUCHER,DEBET,KREDIT,SALDO) VALUES ("
                sSQL &= "'',"
                sSQL &= "'',"
                sSQL &= "'',"
                sSQL &= "'',"
                sSQL &= "'AWAL',"
                ' InvariantCulture keeps a dot as the decimal mark, so 1500.5 is written as 1500.5
                ' and not 1500,5 under a comma-decimal culture, which would split it into two SQL
                ' values.
                sSQL &= "" & CDbl(ds.Tables("LKARTUHUTANG").Rows(0).Item("DEBET")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL &= "" & CDbl(ds.Tables("LKARTUHUTANG").Rows(0).Item("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                sSQL &= "" & CDbl(ds.Tables("LKARTUHUTANG").Rows(0).Item("SALDO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                ExecuteSQL(sSQL)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds LKARTUHUTANG for the current selection: clearing it first keeps rows from an
    ''' earlier run out, and the AWAL row from SaldoAwal seeds the running balance. The union
    ''' repeats SaldoAwal's sources at row level so each movement gets its own line.
    ''' </summary>
    Private Sub createTempTable()
        Try
            ExecuteSQL("DELETE FROM LKARTUHUTANG")
            SaldoAwal()
            sSQL = "SELECT * FROM (" & vbCrLf
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,A.SALDO AS DEBET,0 AS KREDIT FROM THUTANGDAGANGAWAL A WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS DEBET,C.BAYAR+C.DISC AS KREDIT FROM THUTANGDAGANGAWAL A INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR AND A.SUPP=C.SUPP INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,SUM(B.TOTAL) AS DEBET,0 AS KREDIT FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "GROUP BY A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SUPP" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,0 AS DEBET,C.BAYAR+C.DISC AS KREDIT FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TPEMBAYARANB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TPEMBAYARANA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,'' AS VOUCHER,0 AS DEBET, SUM(B.TOTAL)AS KREDIT FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "GROUP BY A.TGL,A.JTGL,A.NO_FAKTUR,A.REF,A.SUPP" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,D.TGL,A.JTGL,A.NO_FAKTUR,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,C.DK AS DEBET,0 AS KREDIT FROM TRETURBELIA A INNER JOIN TRETURBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,'' AS VOUCHER,0 AS DEBET, SUM(B.HARGA_LAMA-B.HARGA)AS KREDIT FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            sSQL &= "GROUP BY A.TGL,A.NO_NOTA,A.REF,A.SUPP" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,D.TGL,A.TGL AS JTGL,A.NO_NOTA,A.REF,IFNULL(C.VOUCHER,'') AS VOUCHER,C.DK AS DEBET,0 AS KREDIT FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TNOTADEBETB C ON A.NO_NOTA=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            ' Premium and Enterprise editions add service-note deductions as KREDIT and the debit
            ' notes raised on them as DEBET; other editions leave both out of the ledger.
            Select Case sVersi
                Case eVersi.Premium, eVersi.Enterprise
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,A.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,'' AS VOUCHER,0 AS DEBET, SUM(A.NILAI_PR)AS KREDIT FROM TPOTONGNOTASERVICE2 A WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
                    sSQL &= "GROUP BY A.TGL,A.NO_FAKTUR,A.SUPP" & vbCrLf
                    sSQL &= "UNION ALL" & vbCrLf
                    sSQL &= "SELECT DISTINCT A.CABANG,A.SUPP,D.TGL,A.TGL AS JTGL,A.NO_FAKTUR,'' AS REF,IFNULL(C.VOUCHER,'') AS VOUCHER,C.DK AS DEBET,0 AS KREDIT FROM TPOTONGNOTASERVICE2 A INNER JOIN TNOTADEBETB C ON A.NO_FAKTUR=C.NO_FAKTUR INNER JOIN TNOTADEBETA D ON C.VOUCHER=D.VOUCHER WHERE A.SUPP='" & SqlText(txtSupp.Text) & "' " & vbCrLf
            End Select
            sSQL &= ")T1 " & vbCrLf
            ' BETWEEN is inclusive at both ends, so the range starts exactly where SaldoAwal's
            ' strict less-than stopped and no day is counted twice or skipped.
            sSQL &= "WHERE DATE(T1.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
            If bAdaToko = True And txtToko.Text <> "" Then
                sSQL &= "AND T1.CABANG='" & SqlText(txtToko.Text) & "'" & vbCrLf
            End If
            Dim ds As New DataSet
            ' Reads back the AWAL row's SALDO as the starting running balance, which depends on
            ' SaldoAwal having inserted it.
            Dim sSaldoAncar As Double = CDbl(GetFieldValue("LKARTUHUTANG", "VOUCHER='AWAL'", "SALDO"))
            ds = GetDataSet("LKARTUHUTANG", sSQL)
            ' The progress form is reset and shown before the loop; PerformStep plus Update
            ' repaint it per row because the loop holds the UI thread.
            frmProgress.PB.Text = 0
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Properties.PercentView = True
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.Show()
            If ds.Tables("LKARTUHUTANG").Rows.Count > 0 Then
                ' Maximum matches the row count so the bar is full on the last insert; with no
                ' rows it is left unset and the form just opens and closes.
                frmProgress.PB.Properties.Maximum = ds.Tables("LKARTUHUTANG").Rows.Count
                For i As Integer = 0 To ds.Tables("LKARTUHUTANG").Rows.Count - 1
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                    ' Each row adds its DEBET and subtracts its KREDIT. From an opening 1000, a
                    ' purchase of 500 gives 1500 and a payment of 700 then gives 800; that value
                    ' is stored as SALDO on the row.
                    sSaldoAncar = sSaldoAncar + CDbl(ds.Tables("LKARTUHUTANG").Rows(i).Item("DEBET")) - CDbl(ds.Tables("LKARTUHUTANG").Rows(i).Item("KREDIT"))
                    sSQL = "INSERT INTO LKARTUHUTANG(TGL,JTGL,BUKTI,REF,VOUCHER,DEBET,KREDIT,SALDO) VALUES ("
                    ' Dates go through ToString and CDate and are rewritten as yyyy/MM/dd for the
                    ' insert.
                    sSQL &= "'" & Format(CDate(ds.Tables("LKARTUHUTANG").Rows(i).Item("TGL").ToString), "yyyy/MM/dd") & "',"
                    sSQL &= "'" & Format(CDate(ds.Tables("LKARTUHUTANG").Rows(i).Item("JTGL").ToString), "yyyy/MM/dd") & "',"
                    ' The invoice or note number becomes BUKTI; these values come from the
                    ' database and may contain quotes, so they are escaped as well.
                    sSQL &= "'" & SqlText(ds.Tables("LKARTUHUTANG").Rows(i).Item("NO_FAKTUR").ToString) & "',"
                    sSQL &= "'" & SqlText(ds.Tables("LKARTUHUTANG").Rows(i).Item("REF").ToString) & "',"
                    sSQL &= "'" & SqlText(ds.Tables("LKARTUHUTANG").Rows(i).Item("VOUCHER").ToString) & "',"
                    sSQL &= "" & CDbl(ds.Tables("LKARTUHUTANG").Rows(i).Item("DEBET")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL &= "" & CDbl(ds.Tables("LKARTUHUTANG").Rows(i).Item("KREDIT")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
                    sSQL &= "" & sSaldoAncar.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    ExecuteSQL(sSQL)
                    ' After the last row Akhir holds the closing balance, for example 1234.5 as
                    ' 1,234.50 under comma grouping and dot decimals.
                    Akhir = Format(sSaldoAncar, "#,##0.00")
                Next
            End If
            frmProgress.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Requires a supplier code, rebuilds the work table for the chosen range and branch, then
    ''' opens the report over it.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim sNama As String = ""
        If txtSupp.Text = "" Then
            MsgBox("Cari Supplier dahulu.", MsgBoxStyle.Information, "Pesan")
            txtSupp.Focus()
            Exit Sub
        End If
        createTempTable()
        ' The two arrays are parallel: each name in sCriteria is paired with the value at the same
        ' index in sKriteriaIsi, so both must change together.
        Dim sCriteria() As String = {"NamaSupplier", "RangeTgl", "NamaPerusahaan"}
        Dim sKriteriaIsi() As String = {txtNamaSupplier.Text, Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\LKartuHutang.repx", "", sCriteria, sKriteriaIsi, "Print Kartu Hutang", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    Private Sub frmLapKartuHutang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    Private Sub frmLapKartuHutang_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        ' Branch controls are hidden unless bAdaToko is set, matching the queries, which also skip
        ' the branch filter when it is off.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If bAdaToko = True Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If
        txtSupp.Focus()
    End Sub
    Private Sub frmLapKartuHutang_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

    End Sub
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the supplier lookup; on confirmation the code in sValues(1) is put into txtSupp, which
    ''' raises txtSupp_EditValueChanged to show the name.
    ''' </summary>
    Private Sub txtSupp_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves on to the start date; F1 opens the same lookup as the button.
    ''' </summary>
    Private Sub txtSupp_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub dtTgl_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter skips the branch field when branches are turned off.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                SimpleButton1.Focus()
            End If
        End If
    End Sub
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    ''' <summary>
    ''' F1 opens the branch lookup. Enter on an empty field opens it too instead of running; once a
    ''' code is present, Enter runs the report through SimpleButton1.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the supplier NAMA for the typed or picked code, passing an empty fallback when the
    ''' code matches nothing.
    ''' </summary>
    Private Sub txtSupp_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSupp.EditValueChanged
        txtNamaSupplier.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Shows the branch NAMA for the code in txtToko, looked up the same way as the supplier name.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
End Class
