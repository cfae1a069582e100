' Generates settlement vouchers in bulk from documents dated inside a chosen range: payments for
' purchases, receipts for sales, debit notes for purchase returns and purchase refunds, and credit
' notes for sales returns and sales refunds. The run button first checks that each ticked category
' has a payment-type code that exists in MTIPEBAYAR, then calls the ticked generators in a fixed
' order. Each generator selects the documents that have no row yet in its detail table, takes a
' voucher number per document, inserts a header and then a detail row, and removes the header
' through DetilTersimpan when the detail insert fails. Every statement is built in the shared sSQL
' variable, the branch and user come from sToko and sKASIR, and progress is appended to MemoEdit1,
' which the save button can write to a text file.
Imports BELREVEX
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Controls
Imports System.IO

Public Class frmGenerateKeuangan
    ''' <summary>
    ''' Escapes a value so it can sit inside a single-quoted MySQL literal in the hand-built
    ''' statements below. Nothing becomes an empty string, so the concatenations never meet a null.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Runs a voucher's detail insert. When it fails, the voucher's header in sTabelA is removed
    ''' again, so the document stays eligible for the next run, and False is returned.
    ''' </summary>
    Private Function DetilTersimpan(ByVal sSQLDetil As String, ByVal sTabelA As String, ByVal sVoucher As String) As Boolean
        ' Any result of zero or more counts as success, so the header is kept and True is returned
        ' for every non-negative value from ExecuteSQLParam.
        If ExecuteSQLParam(sSQLDetil) >= 0 Then Return True
        ' Only the header written for this voucher is removed, because the delete is limited by
        ' the current branch sToko and the voucher number, both passed as parameters. sTabelA is
        ' spliced into the text, so callers pass one of the fixed header table names.
        ExecuteSQLParam("DELETE FROM " & sTabelA & " WHERE CABANG=@p0 AND VOUCHER=@p1", sToko, sVoucher)
        Return False
    End Function

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' Validation runs before anything is written. For each ticked category the code box must
        ' be non-empty and must match a KODE in MTIPEBAYAR. The first failure focuses that box and
        ' leaves the handler, so no generator runs. Unticked categories are not checked, because
        ' their generators are not called.
        If CheckEdit0.Checked = True Then
            If txtTipeBayar1.Text = "" Then
                MsgBox("Tipe Bayar Pembelian tidak boleh kosong", MsgBoxStyle.Information, "Message")
                txtTipeBayar1.Focus()
                Exit Sub
            Else
                ' The code is escaped before it is quoted into the filter, so a code containing a
                ' quote still gives a well-formed condition.
                If bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar1.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom tipe bayar pembelian", vbOKOnly + vbInformation, "Message")
                    txtTipeBayar1.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' The same two checks, for the sales receipt code that Penjualan uses.
        If CheckEdit1.Checked = True Then
            If txtTipeBayar2.Text = "" Then
                MsgBox("Tipe Bayar Penjualan tidak boleh kosong", MsgBoxStyle.Information, "Message")
                txtTipeBayar2.Focus()
                Exit Sub
            Else
                If bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar2.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom tipe bayar penjualan", vbOKOnly + vbInformation, "Message")
                    txtTipeBayar2.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' The same two checks, for the purchase-return code that ReturPembelian uses.
        If CheckEdit2.Checked = True Then
            If txtTipeBayar3.Text = "" Then
                MsgBox("Tipe Bayar Retur Pembelian tidak boleh kosong", MsgBoxStyle.Information, "Message")
                txtTipeBayar3.Focus()
                Exit Sub
            Else
                If bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar3.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom tipe bayar retur pembelian", vbOKOnly + vbInformation, "Message")
                    txtTipeBayar3.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' The same two checks, for the sales-return code that ReturPenjualan uses.
        If CheckEdit3.Checked = True Then
            If txtTipeBayar4.Text = "" Then
                MsgBox("Tipe Bayar Retur Penjualan tidak boleh kosong", MsgBoxStyle.Information, "Message")
                txtTipeBayar4.Focus()
                Exit Sub
            Else
                If bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar4.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom tipe bayar retur penjualan", vbOKOnly + vbInformation, "Message")
                    txtTipeBayar4.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' The same two checks, for the purchase-refund code that RefundPembelian uses.
        If CheckEdit5.Checked = True Then
            If txtTipeBayar5.Text = "" Then
                MsgBox("Tipe Bayar Refund Pembelian tidak boleh kosong", MsgBoxStyle.Information, "Message")
                txtTipeBayar5.Focus()
                Exit Sub
            Else
                If bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar5.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom tipe bayar refund pembelian", vbOKOnly + vbInformation, "Message")
                    txtTipeBayar5.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' The same two checks, for the sales-refund code that RefundPenjualan uses.
        If CheckEdit6.Checked = True Then
            If txtTipeBayar6.Text = "" Then
                MsgBox("Tipe Bayar Refund Penjualan tidak boleh kosong", MsgBoxStyle.Information, "Message")
                txtTipeBayar6.Focus()
                Exit Sub
            Else
                If bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar6.Text) & "'") = False Then
                    MsgBox("Salah pengisian di kolom tipe bayar refund penjualan", vbOKOnly + vbInformation, "Message")
                    txtTipeBayar6.Focus()
                    Exit Sub
                End If
            End If
        End If

        ' Text is assigned here, not appended, so the log from any earlier run is cleared before
        ' the new header is written. Dates are shown day first in the log, while the queries send
        ' them year first.
        MemoEdit1.Text = ".::PROSES AUTO GENERATE KEUANGAN::." & vbCrLf
        MemoEdit1.Text = MemoEdit1.Text & "Dari Tanggal : " & dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy") & vbCrLf & vbCrLf
        ' The caret moves to the end and the memo scrolls there, so the newest line stays in view.
        ' Update repaints at once, because the generators run on the UI thread and the memo would
        ' otherwise stay unpainted until the whole run ends.
        MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
        MemoEdit1.ScrollToCaret()
        MemoEdit1.Update()

        ' Both branches call the generators in the same order: purchases, sales, purchase returns,
        ' sales returns, purchase refunds, sales refunds. The first branch is taken only when
        ' chkALL and all six category boxes are ticked. Each generator catches its own exceptions,
        ' so a failure in one does not stop the later ones.
        If chkALL.Checked = True AndAlso CheckEdit0.Checked AndAlso CheckEdit1.Checked AndAlso CheckEdit2.Checked AndAlso CheckEdit3.Checked AndAlso CheckEdit5.Checked AndAlso CheckEdit6.Checked Then
            Pembelian()
            Penjualan()
            ReturPembelian()
            ReturPenjualan()
            RefundPembelian()
            RefundPenjualan()
        Else
            If CheckEdit0.Checked = True Then Pembelian()
            If CheckEdit1.Checked = True Then Penjualan()
            If CheckEdit2.Checked = True Then ReturPembelian()
            If CheckEdit3.Checked = True Then ReturPenjualan()
            If CheckEdit5.Checked = True Then RefundPembelian()
            If CheckEdit6.Checked = True Then RefundPenjualan()
        End If

        ' This line is reached after every called generator has returned, including any that
        ' stopped early with a message box.
        MemoEdit1.Text = MemoEdit1.Text & "PROSES COMPLETED" & vbCrLf
        MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
        MemoEdit1.ScrollToCaret()
        MemoEdit1.Update()
    End Sub

    ''' <summary>
    ''' Escape closes the form without running anything.
    ''' </summary>
    Private Sub frmGenerateKeuangan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmGenerateKeuangan_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Both bounds default to the current date, so an unchanged range covers only today's
        ' documents. The time part does not matter, because the queries compare DATE(A.TGL).
        dtTgl_d.DateTime = Now
        dtTgl_s.DateTime = Now
    End Sub

    ''' <summary>
    ''' Creates one payment voucher for each purchase invoice in the range that has no payment
    ''' detail yet. The header goes to TPembayaranA and the detail to TPembayaranB, and both use the
    ''' code in txtTipeBayar1. Jumlah counts only the documents whose detail insert succeeded.
    ''' </summary>
    Private Sub Pembelian()
        Try
            Dim Jumlah As Long = 0
            Dim NoVoucher As String

            MemoEdit1.Text = MemoEdit1.Text & "GENERATE PEMBAYARAN DARI PEMBELIAN" & vbCrLf
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

            ' The LEFT JOIN with the IFNULL test keeps only invoices that have no TPembayaranB row
            ' under their NO_FAKTUR, so rerunning the same range skips invoices already generated.
            ' Only rows with TERM 0 are taken. An invoice whose SUPP has no MSupplier row is
            ' dropped by the inner join.
            sSQL = "SELECT A.NO_FAKTUR,A.TGL,A.SUPP,MSupplier.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSupplier ON A.SUPP=MSupplier.KODE LEFT JOIN TPembayaranB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE IFNULL(B.NO_FAKTUR,'')='' AND A.TERM=0" & vbCrLf
            ' Both bounds are inclusive, and DATE() drops the time part, so a document stamped
            ' late on the end date is still included. The dates go into the SQL as four-digit
            ' year, month and day separated by slashes.
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' "

            Dim DsData As New DataSet
            ' The result table is later read by the same name, TBELIA, that is passed here.
            DsData = GetDataSet("TBELIA", sSQL)
            If DsData.Tables("TBELIA").Rows.Count > 0 Then
                For i As Integer = 0 To DsData.Tables("TBELIA").Rows.Count - 1

                    ' A voucher number is requested for each document, with that document's own
                    ' date, before any insert. Each voucher in the run therefore gets its own
                    ' number.
                    NoVoucher = GetAutoNumber(eJTrans.Pembayaran, CDate(DsData.Tables("TBELIA").Rows(i).Item("TGL")), "")

                    ' REF is left empty. KET records the source invoice after the AUTO GENERATE
                    ' prefix, TGL_INPUT takes the server time, USER_NAME takes sKASIR and ICETAK
                    ' starts at 0.
                    sSQL = "INSERT INTO TPembayaranA(CABANG,VOUCHER,REF,TIPE_BAYAR,TGL,KET,TGL_INPUT,USER_NAME,ICETAK) VALUES" & vbCrLf
                    sSQL = sSQL & "('" & SqlText(sToko) & "','" & NoVoucher & "','','" & SqlText(txtTipeBayar1.Text) & "','" & CDate(DsData.Tables("TBELIA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','AUTO GENERATE - " & SqlText(DsData.Tables("TBELIA").Rows(i).Item("NO_FAKTUR").ToString) & "',NOW(),'" & SqlText(sKASIR) & "',0)" & vbCrLf
                    ' The result of the header insert is not examined. The detail insert that
                    ' follows decides whether the voucher is kept.
                    ExecuteSQL(sSQL)

                    ' The whole NETTO is written both as SALDO_HUTANG and as BAYAR, with DISC and
                    ' BIAYA at 0, so each voucher pays its invoice in full. InvariantCulture keeps
                    ' a dot as the decimal mark: 1500.75 stays 1500.75 instead of becoming
                    ' 1500,75, which would add an extra value to the VALUES list.
                    sSQL = "INSERT INTO TPembayaranB(VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_HUTANG,DISC,BAYAR,BIAYA,KET) VALUES" & vbCrLf
                    sSQL = sSQL & "('" & NoVoucher & "','" & SqlText(DsData.Tables("TBELIA").Rows(i).Item("SUPP").ToString) & "','" & SqlText(DsData.Tables("TBELIA").Rows(i).Item("NAMA").ToString) & "','" & SqlText(DsData.Tables("TBELIA").Rows(i).Item("NO_FAKTUR").ToString) & "','" & CDate(DsData.Tables("TBELIA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','" & SqlText(txtTipeBayar1.Text) & "'," & CDbl(DsData.Tables("TBELIA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0," & CDbl(DsData.Tables("TBELIA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'')" & vbCrLf
                    ' When the detail fails, DetilTersimpan has already deleted the header, and
                    ' the row is skipped with no log line. The summary then shows fewer successes
                    ' than rows: for example, 5 rows with 2 failed details end as 3 dari 5.
                    If Not DetilTersimpan(sSQL, "TPembayaranA", NoVoucher) Then Continue For

                    Jumlah += 1
                    MemoEdit1.Text = MemoEdit1.Text & Jumlah & ". " & DsData.Tables("TBELIA").Rows(i).Item("NO_FAKTUR").ToString & "  -->  " & NoVoucher & "  :  succes" & vbCrLf
                    MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
                    MemoEdit1.ScrollToCaret()
                    MemoEdit1.Update()
                Next
            End If
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            ' The second number is the row count of the query, not the number of vouchers written.
            MemoEdit1.Text = MemoEdit1.Text & Jumlah & " dari " & DsData.Tables("TBELIA").Rows.Count & " faktur berhasil di generate" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

        Catch ex As Exception
            ' Any exception ends this generator with a message. An example is CDate or CDbl
            ' applied to a null column. Rows already processed keep their vouchers, and the
            ' closing summary lines are not written.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors Pembelian for sales. It creates one receipt voucher for each TJUALA invoice with
    ''' TERM 0 and no TPENERIMAANB row. The header goes to TPENERIMAANA and the detail to
    ''' TPENERIMAANB, the code comes from txtTipeBayar2 and the customer names come from MPELANGGAN.
    ''' </summary>
    Private Sub Penjualan()
        Try
            Dim Jumlah As Long = 0
            Dim NoVoucher As String

            MemoEdit1.Text = MemoEdit1.Text & "GENERATE PENERIMAAN DARI PENJUALAN" & vbCrLf
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

            ' Only invoices whose NO_FAKTUR is absent from TPENERIMAANB are returned. An invoice
            ' whose PELANGGAN has no MPELANGGAN row is dropped by the inner join.
            sSQL = "SELECT A.NO_FAKTUR,A.TGL,A.PELANGGAN,MPELANGGAN.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TPENERIMAANB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE IFNULL(B.NO_FAKTUR,'')='' AND A.TERM=0" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' "

            Dim DsData As New DataSet
            DsData = GetDataSet("TJUALA", sSQL)
            If DsData.Tables("TJUALA").Rows.Count > 0 Then
                For i As Integer = 0 To DsData.Tables("TJUALA").Rows.Count - 1

                    ' The receipt number is requested with eJTrans.Penerimaan and the invoice's
                    ' own date.
                    NoVoucher = GetAutoNumber(eJTrans.Penerimaan, CDate(DsData.Tables("TJUALA").Rows(i).Item("TGL")), "")

                    sSQL = "INSERT INTO TPENERIMAANA(CABANG,VOUCHER,REF,TIPE_BAYAR,TGL,KET,TGL_INPUT,USER_NAME,ICETAK) VALUES" & vbCrLf
                    sSQL = sSQL & "('" & SqlText(sToko) & "','" & NoVoucher & "','','" & SqlText(txtTipeBayar2.Text) & "','" & CDate(DsData.Tables("TJUALA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','AUTO GENERATE - " & SqlText(DsData.Tables("TJUALA").Rows(i).Item("NO_FAKTUR").ToString) & "',NOW(),'" & SqlText(sKASIR) & "',0)" & vbCrLf
                    ExecuteSQL(sSQL)

                    ' NETTO fills both SALDO_PIUTANG and BAYAR, with DISC and BIAYA at 0, so the
                    ' receipt covers the full invoice amount. The invariant format keeps the
                    ' decimal dot, as in Pembelian.
                    sSQL = "INSERT INTO TPENERIMAANB(VOUCHER,PELANGGAN,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_PIUTANG,DISC,BAYAR,BIAYA,KET) VALUES" & vbCrLf
                    sSQL = sSQL & "('" & NoVoucher & "','" & SqlText(DsData.Tables("TJUALA").Rows(i).Item("PELANGGAN").ToString) & "','" & SqlText(DsData.Tables("TJUALA").Rows(i).Item("NAMA").ToString) & "','" & SqlText(DsData.Tables("TJUALA").Rows(i).Item("NO_FAKTUR").ToString) & "','" & CDate(DsData.Tables("TJUALA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','" & SqlText(txtTipeBayar2.Text) & "'," & CDbl(DsData.Tables("TJUALA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0," & CDbl(DsData.Tables("TJUALA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,'')" & vbCrLf
                    ' A failed detail insert removes the TPENERIMAANA header and skips both the
                    ' log line and the count.
                    If Not DetilTersimpan(sSQL, "TPENERIMAANA", NoVoucher) Then Continue For

                    Jumlah += 1
                    MemoEdit1.Text = MemoEdit1.Text & Jumlah & ". " & DsData.Tables("TJUALA").Rows(i).Item("NO_FAKTUR").ToString & "  -->  " & NoVoucher & "  :  succes" & vbCrLf
                    MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
                    MemoEdit1.ScrollToCaret()
                    MemoEdit1.Update()
                Next
            End If
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            ' The summary compares successful receipts with all the invoices returned by the
            ' query.
            MemoEdit1.Text = MemoEdit1.Text & Jumlah & " dari " & DsData.Tables("TJUALA").Rows.Count & " faktur berhasil di generate" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

        Catch ex As Exception
            ' An error stops only the sales pass. The click handler then goes on to the next
            ' ticked generator.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates one debit note for each purchase return with TERM 0 that has no TNotaDebetB row,
    ''' using the code in txtTipeBayar3. Purchase refunds write to the same TNotaDebetA and
    ''' TNotaDebetB tables through RefundPembelian.
    ''' </summary>
    Private Sub ReturPembelian()
        Try
            Dim Jumlah As Long = 0
            Dim NoVoucher As String

            MemoEdit1.Text = MemoEdit1.Text & "GENERATE NOTA DEBET DARI RETUR PEMBELIAN" & vbCrLf
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

            ' The match is made on NO_FAKTUR alone, against the same detail table that
            ' RefundPembelian fills. Suppliers without an MSupplier row are dropped by the inner
            ' join.
            sSQL = "SELECT A.NO_FAKTUR,A.TGL,A.SUPP,MSupplier.NAMA,A.NETTO FROM TRETURBELIA A INNER JOIN MSupplier ON A.SUPP=MSupplier.KODE LEFT JOIN TNotaDebetB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE IFNULL(B.NO_FAKTUR,'')='' AND A.TERM=0" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' "

            Dim DsData As New DataSet
            DsData = GetDataSet("TRETURBELIA", sSQL)
            If DsData.Tables("TRETURBELIA").Rows.Count > 0 Then
                For i As Integer = 0 To DsData.Tables("TRETURBELIA").Rows.Count - 1

                    ' The number is requested with the same eJTrans.NotaDebet argument that
                    ' RefundPembelian uses, together with the return's own date.
                    NoVoucher = GetAutoNumber(eJTrans.NotaDebet, CDate(DsData.Tables("TRETURBELIA").Rows(i).Item("TGL")), "")

                    sSQL = "INSERT INTO TNotaDebetA(CABANG,VOUCHER,REF,TIPE_BAYAR,TGL,KET,TGL_INPUT,USER_NAME,ICETAK) VALUES" & vbCrLf
                    sSQL = sSQL & "('" & SqlText(sToko) & "','" & NoVoucher & "','','" & SqlText(txtTipeBayar3.Text) & "','" & CDate(DsData.Tables("TRETURBELIA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','AUTO GENERATE - " & SqlText(DsData.Tables("TRETURBELIA").Rows(i).Item("NO_FAKTUR").ToString) & "',NOW(),'" & SqlText(sKASIR) & "',0)" & vbCrLf
                    ExecuteSQL(sSQL)

                    ' Debit-note details have no DISC, BAYAR or BIAYA columns. NETTO is written
                    ' twice, once as SALDO_HUTANG and once as DK, in invariant format.
                    sSQL = "INSERT INTO TNotaDebetB(VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_HUTANG,DK,KET) VALUES" & vbCrLf
                    sSQL = sSQL & "('" & NoVoucher & "','" & SqlText(DsData.Tables("TRETURBELIA").Rows(i).Item("SUPP").ToString) & "','" & SqlText(DsData.Tables("TRETURBELIA").Rows(i).Item("NAMA").ToString) & "','" & SqlText(DsData.Tables("TRETURBELIA").Rows(i).Item("NO_FAKTUR").ToString) & "','" & CDate(DsData.Tables("TRETURBELIA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','" & SqlText(txtTipeBayar3.Text) & "'," & CDbl(DsData.Tables("TRETURBELIA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & CDbl(DsData.Tables("TRETURBELIA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'')" & vbCrLf
                    ' A failed detail insert deletes the TNotaDebetA header and leaves the return
                    ' eligible for the next run. The row is not counted.
                    If Not DetilTersimpan(sSQL, "TNotaDebetA", NoVoucher) Then Continue For

                    Jumlah += 1
                    MemoEdit1.Text = MemoEdit1.Text & Jumlah & ". " & DsData.Tables("TRETURBELIA").Rows(i).Item("NO_FAKTUR").ToString & "  -->  " & NoVoucher & "  :  succes" & vbCrLf
                    MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
                    MemoEdit1.ScrollToCaret()
                    MemoEdit1.Update()
                Next
            End If
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            MemoEdit1.Text = MemoEdit1.Text & Jumlah & " dari " & DsData.Tables("TRETURBELIA").Rows.Count & " faktur berhasil di generate" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

        Catch ex As Exception
            ' An error stops only this pass, and the later passes still run.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates one credit note for each sales return with TERM 0 that has no TNotaKreditB row. It
    ''' uses the code in txtTipeBayar4 and shares TNotaKreditA and TNotaKreditB with
    ''' RefundPenjualan.
    ''' </summary>
    Private Sub ReturPenjualan()
        Try
            Dim Jumlah As Long = 0
            Dim NoVoucher As String

            MemoEdit1.Text = MemoEdit1.Text & "GENERATE NOTA KREDIT DARI RETUR PENJUALAN" & vbCrLf
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

            ' Only returns whose NO_FAKTUR is absent from TNotaKreditB are returned. Customers
            ' without an MPELANGGAN row are dropped by the inner join.
            sSQL = "SELECT A.NO_FAKTUR,A.TGL,A.PELANGGAN,MPELANGGAN.NAMA,A.NETTO FROM TRETURJUALA A INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TNotaKreditB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE IFNULL(B.NO_FAKTUR,'')='' AND A.TERM=0" & vbCrLf
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' "

            Dim DsData As New DataSet
            DsData = GetDataSet("TRETURJUALA", sSQL)
            If DsData.Tables("TRETURJUALA").Rows.Count > 0 Then
                For i As Integer = 0 To DsData.Tables("TRETURJUALA").Rows.Count - 1

                    ' The number is requested with the same eJTrans.NotaKredit argument that
                    ' RefundPenjualan uses, together with the return's own date.
                    NoVoucher = GetAutoNumber(eJTrans.NotaKredit, CDate(DsData.Tables("TRETURJUALA").Rows(i).Item("TGL")), "")

                    sSQL = "INSERT INTO TNotaKreditA(CABANG,VOUCHER,REF,TIPE_BAYAR,TGL,KET,TGL_INPUT,USER_NAME,ICETAK) VALUES" & vbCrLf
                    sSQL = sSQL & "('" & SqlText(sToko) & "','" & NoVoucher & "','','" & SqlText(txtTipeBayar4.Text) & "','" & CDate(DsData.Tables("TRETURJUALA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','AUTO GENERATE - " & SqlText(DsData.Tables("TRETURJUALA").Rows(i).Item("NO_FAKTUR").ToString) & "',NOW(),'" & SqlText(sKASIR) & "',0)" & vbCrLf
                    ExecuteSQL(sSQL)

                    ' As with debit notes, NETTO is written twice, as SALDO_PIUTANG and as DK, and
                    ' the detail has no payment columns.
                    sSQL = "INSERT INTO TNotaKreditB(VOUCHER,PELANGGAN,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_PIUTANG,DK,KET) VALUES" & vbCrLf
                    sSQL = sSQL & "('" & NoVoucher & "','" & SqlText(DsData.Tables("TRETURJUALA").Rows(i).Item("PELANGGAN").ToString) & "','" & SqlText(DsData.Tables("TRETURJUALA").Rows(i).Item("NAMA").ToString) & "','" & SqlText(DsData.Tables("TRETURJUALA").Rows(i).Item("NO_FAKTUR").ToString) & "','" & CDate(DsData.Tables("TRETURJUALA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','" & SqlText(txtTipeBayar4.Text) & "'," & CDbl(DsData.Tables("TRETURJUALA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & CDbl(DsData.Tables("TRETURJUALA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'')" & vbCrLf
                    ' A failed detail insert deletes the TNotaKreditA header, and the row is
                    ' neither logged nor counted.
                    If Not DetilTersimpan(sSQL, "TNotaKreditA", NoVoucher) Then Continue For

                    Jumlah += 1
                    MemoEdit1.Text = MemoEdit1.Text & Jumlah & ". " & DsData.Tables("TRETURJUALA").Rows(i).Item("NO_FAKTUR").ToString & "  -->  " & NoVoucher & "  :  succes" & vbCrLf
                    MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
                    MemoEdit1.ScrollToCaret()
                    MemoEdit1.Update()
                Next
            End If
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            MemoEdit1.Text = MemoEdit1.Text & Jumlah & " dari " & DsData.Tables("TRETURJUALA").Rows.Count & " faktur berhasil di generate" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

        Catch ex As Exception
            ' An error stops only this pass.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates one debit note for each purchase refund note. The amount is computed from the note's
    ''' lines, and the code comes from txtTipeBayar5. Unlike the invoice and return passes, this
    ''' query has no TERM filter.
    ''' </summary>
    Private Sub RefundPembelian()
        Try
            Dim Jumlah As Long = 0
            Dim NoVoucher As String

            MemoEdit1.Text = MemoEdit1.Text & "GENERATE NOTA DEBET DARI REFUND PEMBELIAN" & vbCrLf
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

            ' NO_NOTA is aliased as NO_FAKTUR so that the loop, the KET text and the detail insert
            ' read the same column name as the other modules. NETTO is the sum over the
            ' TREFUNDBELIB lines of HARGA_LAMA minus HARGA. For example, an old price of 15000 and
            ' a new price of 12000 give 3000.
            sSQL = "SELECT A.NO_NOTA AS NO_FAKTUR,A.TGL,A.SUPP,MSupplier.NAMA,SUM(C.HARGA_LAMA-C.HARGA) NETTO FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB C ON A.NO_NOTA=C.NO_NOTA INNER JOIN MSupplier ON A.SUPP=MSupplier.KODE LEFT JOIN TNotaDebetB B ON A.NO_NOTA=B.NO_FAKTUR WHERE IFNULL(B.NO_FAKTUR,'')=''" & vbCrLf
            ' Grouping by note number, date, supplier and name gives one row per note. Because of
            ' the inner join to TREFUNDBELIB, a note with no lines is never selected. The
            ' anti-join compares A.NO_NOTA with TNotaDebetB.NO_FAKTUR, which is the column the
            ' detail insert fills from the alias.
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY A.NO_NOTA,A.TGL,A.SUPP,MSupplier.NAMA "

            Dim DsData As New DataSet
            ' The result table is named TREFUNDBELIA even though its rows are grouped totals per
            ' note.
            DsData = GetDataSet("TREFUNDBELIA", sSQL)
            If DsData.Tables("TREFUNDBELIA").Rows.Count > 0 Then
                For i As Integer = 0 To DsData.Tables("TREFUNDBELIA").Rows.Count - 1

                    ' The number is requested with the refund's own date.
                    NoVoucher = GetAutoNumber(eJTrans.NotaDebet, CDate(DsData.Tables("TREFUNDBELIA").Rows(i).Item("TGL")), "")

                    sSQL = "INSERT INTO TNotaDebetA(CABANG,VOUCHER,REF,TIPE_BAYAR,TGL,KET,TGL_INPUT,USER_NAME,ICETAK) VALUES" & vbCrLf
                    sSQL = sSQL & "('" & SqlText(sToko) & "','" & NoVoucher & "','','" & SqlText(txtTipeBayar5.Text) & "','" & CDate(DsData.Tables("TREFUNDBELIA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','AUTO GENERATE - " & SqlText(DsData.Tables("TREFUNDBELIA").Rows(i).Item("NO_FAKTUR").ToString) & "',NOW(),'" & SqlText(sKASIR) & "',0)" & vbCrLf
                    ExecuteSQL(sSQL)

                    sSQL = "INSERT INTO TNotaDebetB(VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_HUTANG,DK,KET) VALUES" & vbCrLf
                    ' The summed price difference becomes both SALDO_HUTANG and DK. A note whose
                    ' new prices equal its old ones yields 0 and still gets a voucher.
                    sSQL = sSQL & "('" & NoVoucher & "','" & SqlText(DsData.Tables("TREFUNDBELIA").Rows(i).Item("SUPP").ToString) & "','" & SqlText(DsData.Tables("TREFUNDBELIA").Rows(i).Item("NAMA").ToString) & "','" & SqlText(DsData.Tables("TREFUNDBELIA").Rows(i).Item("NO_FAKTUR").ToString) & "','" & CDate(DsData.Tables("TREFUNDBELIA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','" & SqlText(txtTipeBayar5.Text) & "'," & CDbl(DsData.Tables("TREFUNDBELIA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & CDbl(DsData.Tables("TREFUNDBELIA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'')" & vbCrLf
                    ' A failed detail insert deletes the TNotaDebetA header, so the note is picked
                    ' up again next time.
                    If Not DetilTersimpan(sSQL, "TNotaDebetA", NoVoucher) Then Continue For

                    Jumlah += 1
                    MemoEdit1.Text = MemoEdit1.Text & Jumlah & ". " & DsData.Tables("TREFUNDBELIA").Rows(i).Item("NO_FAKTUR").ToString & "  -->  " & NoVoucher & "  :  succes" & vbCrLf
                    MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
                    MemoEdit1.ScrollToCaret()
                    MemoEdit1.Update()
                Next
            End If
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            MemoEdit1.Text = MemoEdit1.Text & Jumlah & " dari " & DsData.Tables("TREFUNDBELIA").Rows.Count & " faktur berhasil di generate" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

        Catch ex As Exception
            ' An error stops only the purchase-refund pass.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates one credit note for each sales refund note. The amount comes from the summed line
    ''' differences, and the code comes from txtTipeBayar6. As in RefundPembelian, there is no TERM
    ''' filter.
    ''' </summary>
    Private Sub RefundPenjualan()
        Try
            Dim Jumlah As Long = 0
            Dim NoVoucher As String

            MemoEdit1.Text = MemoEdit1.Text & "GENERATE NOTA KREDIT DARI REFUND PENJUALAN" & vbCrLf
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

            ' As in RefundPembelian, NO_NOTA is aliased as NO_FAKTUR, and NETTO is the sum of
            ' HARGA_LAMA minus HARGA over the TREFUNDJUALB lines. For example, 20000 minus 18500 gives 1500.
            sSQL = "SELECT A.NO_NOTA AS NO_FAKTUR,A.TGL,A.PELANGGAN,MPELANGGAN.NAMA,SUM(C.HARGA_LAMA-C.HARGA) NETTO FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB C ON A.NO_NOTA=C.NO_NOTA INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE LEFT JOIN TNotaKreditB B ON A.NO_NOTA=B.NO_FAKTUR WHERE IFNULL(B.NO_FAKTUR,'')=''" & vbCrLf
            ' The grouping gives one row per note, and the inner join to TREFUNDJUALB excludes
            ' notes without lines. Already-generated notes are recognised by their NO_NOTA
            ' appearing as NO_FAKTUR in TNotaKreditB.
            sSQL = sSQL & "AND DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' GROUP BY A.NO_NOTA,A.TGL,A.PELANGGAN,MPELANGGAN.NAMA "

            Dim DsData As New DataSet
            DsData = GetDataSet("TREFUNDJUALA", sSQL)
            If DsData.Tables("TREFUNDJUALA").Rows.Count > 0 Then
                For i As Integer = 0 To DsData.Tables("TREFUNDJUALA").Rows.Count - 1

                    ' The number is requested with eJTrans.NotaKredit and the refund's own date.
                    NoVoucher = GetAutoNumber(eJTrans.NotaKredit, CDate(DsData.Tables("TREFUNDJUALA").Rows(i).Item("TGL")), "")

                    sSQL = "INSERT INTO TNotaKreditA(CABANG,VOUCHER,REF,TIPE_BAYAR,TGL,KET,TGL_INPUT,USER_NAME,ICETAK) VALUES" & vbCrLf
                    sSQL = sSQL & "('" & SqlText(sToko) & "','" & NoVoucher & "','','" & SqlText(txtTipeBayar6.Text) & "','" & CDate(DsData.Tables("TREFUNDJUALA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','AUTO GENERATE - " & SqlText(DsData.Tables("TREFUNDJUALA").Rows(i).Item("NO_FAKTUR").ToString) & "',NOW(),'" & SqlText(sKASIR) & "',0)" & vbCrLf
                    ExecuteSQL(sSQL)

                    sSQL = "INSERT INTO TNotaKreditB(VOUCHER,PELANGGAN,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_PIUTANG,DK,KET) VALUES" & vbCrLf
                    ' The summed difference is written as both SALDO_PIUTANG and DK, in invariant
                    ' format.
                    sSQL = sSQL & "('" & NoVoucher & "','" & SqlText(DsData.Tables("TREFUNDJUALA").Rows(i).Item("PELANGGAN").ToString) & "','" & SqlText(DsData.Tables("TREFUNDJUALA").Rows(i).Item("NAMA").ToString) & "','" & SqlText(DsData.Tables("TREFUNDJUALA").Rows(i).Item("NO_FAKTUR").ToString) & "','" & CDate(DsData.Tables("TREFUNDJUALA").Rows(i).Item("TGL")).ToString("yyyy/MM/dd") & "','" & SqlText(txtTipeBayar6.Text) & "'," & CDbl(DsData.Tables("TREFUNDJUALA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & CDbl(DsData.Tables("TREFUNDJUALA").Rows(i).Item("NETTO")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'')" & vbCrLf
                    ' A failed detail insert deletes the TNotaKreditA header and skips the count.
                    If Not DetilTersimpan(sSQL, "TNotaKreditA", NoVoucher) Then Continue For

                    Jumlah += 1
                    MemoEdit1.Text = MemoEdit1.Text & Jumlah & ". " & DsData.Tables("TREFUNDJUALA").Rows(i).Item("NO_FAKTUR").ToString & "  -->  " & NoVoucher & "  :  succes" & vbCrLf
                    MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
                    MemoEdit1.ScrollToCaret()
                    MemoEdit1.Update()
                Next
            End If
            MemoEdit1.Text = MemoEdit1.Text & "=======================================================" & vbCrLf
            MemoEdit1.Text = MemoEdit1.Text & Jumlah & " dari " & DsData.Tables("TREFUNDJUALA").Rows.Count & " faktur berhasil di generate" & vbCrLf & vbCrLf & vbCrLf & vbCrLf
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length)
            MemoEdit1.ScrollToCaret()
            MemoEdit1.Update()

        Catch ex As Exception
            ' An error stops only the sales-refund pass, which is the last one called.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the whole log to a chosen .txt file in a single WriteLine, then opens that file in
    ''' Notepad.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As System.EventArgs) Handles SimpleButton2.Click
        SaveFileDialog1.Filter = "Files.txt (*.txt)|*.txt"
        ' RestoreDirectory puts the process's current directory back after the dialog closes.
        SaveFileDialog1.RestoreDirectory = True
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' CreateText replaces any existing file with the same name.
            Dim F As System.IO.StreamWriter = System.IO.File.CreateText(SaveFileDialog1.FileName)
            F.WriteLine(MemoEdit1.Text)
            ' The writer is closed before Notepad starts, so the text has been flushed and the
            ' file is complete when it opens.
            F.Close()
            System.Diagnostics.Process.Start("Notepad.exe", SaveFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Setting each box raises that box's own CheckedChanged, which enables or disables the
    ''' category's code and name editors. Toggling chkALL therefore toggles the editors too. Ticking
    ''' a single box by hand does not update chkALL.
    ''' </summary>
    Private Sub chkALL_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkALL.CheckedChanged
        CheckEdit0.Checked = chkALL.Checked
        CheckEdit1.Checked = chkALL.Checked
        CheckEdit2.Checked = chkALL.Checked
        CheckEdit3.Checked = chkALL.Checked
        CheckEdit5.Checked = chkALL.Checked
        CheckEdit6.Checked = chkALL.Checked
    End Sub

    ''' <summary>
    ''' Box numbers and editor numbers are offset. CheckEdit0 drives txtTipeBayar1 and
    ''' txtNamaTipeBayar1, CheckEdit1 drives the second pair, CheckEdit2 the third, CheckEdit3 the
    ''' fourth, CheckEdit5 the fifth and CheckEdit6 the sixth.
    ''' </summary>
    Private Sub CheckEdit0_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckEdit0.CheckedChanged
        txtTipeBayar1.Enabled = CheckEdit0.Checked
        txtNamaTipeBayar1.Enabled = CheckEdit0.Checked
    End Sub

    ''' <summary>
    ''' Enables the sales receipt code and name editors only while the sales category is ticked.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckEdit1.CheckedChanged
        txtTipeBayar2.Enabled = CheckEdit1.Checked
        txtNamaTipeBayar2.Enabled = CheckEdit1.Checked
    End Sub

    ''' <summary>
    ''' Enables the purchase-return editors only while CheckEdit2 is ticked.
    ''' </summary>
    Private Sub CheckEdit2_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckEdit2.CheckedChanged
        txtTipeBayar3.Enabled = CheckEdit2.Checked
        txtNamaTipeBayar3.Enabled = CheckEdit2.Checked
    End Sub

    ''' <summary>
    ''' Enables the sales-return editors only while CheckEdit3 is ticked.
    ''' </summary>
    Private Sub CheckEdit3_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckEdit3.CheckedChanged
        txtTipeBayar4.Enabled = CheckEdit3.Checked
        txtNamaTipeBayar4.Enabled = CheckEdit3.Checked
    End Sub

    ''' <summary>
    ''' Enables the purchase-refund editors only while CheckEdit5 is ticked.
    ''' </summary>
    Private Sub CheckEdit5_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckEdit5.CheckedChanged
        txtTipeBayar5.Enabled = CheckEdit5.Checked
        txtNamaTipeBayar5.Enabled = CheckEdit5.Checked
    End Sub

    ''' <summary>
    ''' Enables the sales-refund editors only while CheckEdit6 is ticked.
    ''' </summary>
    Private Sub CheckEdit6_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckEdit6.CheckedChanged
        txtTipeBayar6.Enabled = CheckEdit6.Checked
        txtNamaTipeBayar6.Enabled = CheckEdit6.Checked
    End Sub

    ''' <summary>
    ''' The editor's button and F1 both open the same lookup over MTIPEBAYAR. When the lookup
    ''' returns True, sValues(1) is written into the code box, and that change refreshes the name
    ''' through EditValueChanged.
    ''' </summary>
    Private Sub txtTipeBayar1_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar1.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
         New String() {"Nama", "Kode"}, False, _
         New String() {"KODE"}, _
         New Integer() {300, 100}, _
         New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar1.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar1_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtTipeBayar1.EditValueChanged
        ' Re-queries NAMA for the current code on every change, including a change made by a
        ' lookup pick. The code is escaped before it is quoted into the filter.
        txtNamaTipeBayar1.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar1.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTipeBayar1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar1.KeyDown
        ' F1 opens the same lookup as the button, and other keys are left alone.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
            New String() {"Nama", "Kode"}, False, _
            New String() {"KODE"}, _
            New Integer() {300, 100}, _
            New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtTipeBayar1.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lookup for the sales receipt code. It is identical to the purchase one apart from the target
    ''' box.
    ''' </summary>
    Private Sub txtTipeBayar2_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar2.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
         New String() {"Nama", "Kode"}, False, _
         New String() {"KODE"}, _
         New Integer() {300, 100}, _
         New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar2.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar2_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtTipeBayar2.EditValueChanged
        ' Keeps the sales receipt name in step with its code.
        txtNamaTipeBayar2.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar2.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTipeBayar2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar2.KeyDown
        ' F1 shortcut for the sales receipt lookup.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
            New String() {"Nama", "Kode"}, False, _
            New String() {"KODE"}, _
            New Integer() {300, 100}, _
            New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtTipeBayar2.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lookup for the purchase-return code.
    ''' </summary>
    Private Sub txtTipeBayar3_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar3.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
         New String() {"Nama", "Kode"}, False, _
         New String() {"KODE"}, _
         New Integer() {300, 100}, _
         New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar3.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar3_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtTipeBayar3.EditValueChanged
        ' Keeps the purchase-return name in step with its code.
        txtNamaTipeBayar3.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar3.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTipeBayar3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar3.KeyDown
        ' F1 shortcut for the purchase-return lookup.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
            New String() {"Nama", "Kode"}, False, _
            New String() {"KODE"}, _
            New Integer() {300, 100}, _
            New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtTipeBayar3.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lookup for the sales-return code.
    ''' </summary>
    Private Sub txtTipeBayar4_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar4.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
         New String() {"Nama", "Kode"}, False, _
         New String() {"KODE"}, _
         New Integer() {300, 100}, _
         New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar4.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar4_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtTipeBayar4.EditValueChanged
        ' Keeps the sales-return name in step with its code.
        txtNamaTipeBayar4.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar4.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTipeBayar4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar4.KeyDown
        ' F1 shortcut for the sales-return lookup.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
            New String() {"Nama", "Kode"}, False, _
            New String() {"KODE"}, _
            New Integer() {300, 100}, _
            New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtTipeBayar4.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lookup for the purchase-refund code.
    ''' </summary>
    Private Sub txtTipeBayar5_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar5.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
         New String() {"Nama", "Kode"}, False, _
         New String() {"KODE"}, _
         New Integer() {300, 100}, _
         New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar5.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar5_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtTipeBayar5.EditValueChanged
        ' Keeps the purchase-refund name in step with its code.
        txtNamaTipeBayar5.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar5.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTipeBayar5_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar5.KeyDown
        ' F1 shortcut for the purchase-refund lookup.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
            New String() {"Nama", "Kode"}, False, _
            New String() {"KODE"}, _
            New Integer() {300, 100}, _
            New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtTipeBayar5.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lookup for the sales-refund code.
    ''' </summary>
    Private Sub txtTipeBayar6_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar6.ButtonClick
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
         New String() {"Nama", "Kode"}, False, _
         New String() {"KODE"}, _
         New Integer() {300, 100}, _
         New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar6.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar6_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtTipeBayar6.EditValueChanged
        ' Keeps the sales-refund name in step with its code.
        txtNamaTipeBayar6.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlText(txtTipeBayar6.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTipeBayar6_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar6.KeyDown
        ' F1 shortcut for the sales-refund lookup.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", _
            New String() {"Nama", "Kode"}, False, _
            New String() {"KODE"}, _
            New Integer() {300, 100}, _
            New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtTipeBayar6.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub PanelControl1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelControl1.Paint

    End Sub

    ''' <summary>
    ''' Closes the form, as Escape does, without running any generator.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton3.Click
        Me.Close()
    End Sub
End Class
