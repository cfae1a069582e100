' Recomputes the stored net amount of each sales invoice header in a chosen date range. Clicking
' the button reads the matching TJUALA rows, optionally only those whose KET contains UPLOAD. For
' each NO_FAKTUR it sums TOTAL from TJUALB, applies the header's adjustments and writes NETTO
' back. Each row is logged to MemoEdit1. Load presets the range to the current month so far, and
' Escape closes the form.
Imports DevExpress.XtraEditors
Imports BELREVEX
Public Class frmRefreshNettoPenjualan
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        MemoEdit1.Text = ".:: PROSES REFRESH NETTO PENJUALAN ::." & vbNewLine
        MemoEdit1.Text = MemoEdit1.Text & "Dari Tanggal : " & dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy") & vbNewLine
        If chkAutoload.Checked = True Then
            MemoEdit1.Text = MemoEdit1.Text & chkAutoload.Text & vbNewLine
        End If

        MemoEdit1.Text = MemoEdit1.Text & "======================================================================================================================" & vbNewLine & vbNewLine
        ' Moves the caret to the end so the newest log line scrolls into view, and Update repaints
        ' at once because the loop below blocks the UI thread.
        MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length) : MemoEdit1.ScrollToCaret() : MemoEdit1.Update()

        ' DATE(TGL) drops the time part, so invoices from any hour of the end day are included.
        sSQL = "SELECT * FROM TJUALA WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' "
        If chkAutoload.Checked = True Then sSQL = sSQL & "AND KET LIKE '%UPLOAD%' "
        Dim dsP As New DataSet
        dsP = GetDataSet("TJUALA", sSQL)
        Dim faktur As String = ""
        Dim total As Double = 0
        Dim netto As Double = 0

        ' With no matching rows nothing further is logged, not even the completion line.
        If dsP.Tables("TJUALA").Rows.Count > 0 Then
            For r As Integer = 0 To dsP.Tables("TJUALA").Rows.Count - 1
                ' Each row has its own Try, so a failing invoice is logged as ERROR and the loop
                ' continues with the next.
                Try
                    faktur = dsP.Tables("TJUALA").Rows(r).Item("NO_FAKTUR").ToString
                    total = CDbl(GetFieldValue("TJUALB", "NO_FAKTUR='" & faktur.Replace("\", "\\").Replace("'", "''") & "'", "SUM(TOTAL)", ""))
                    ' Example: total 1000000, DISC 50000, ONGKOS 20000, NILAI_PPN 110000, LAIN2 0
                    ' gives 1000000 - 50000 + 20000 + 110000 + 0 = 1080000.
                    netto = total - CDbl(dsP.Tables("TJUALA").Rows(r).Item("DISC")) + CDbl(dsP.Tables("TJUALA").Rows(r).Item("ONGKOS")) + CDbl(dsP.Tables("TJUALA").Rows(r).Item("NILAI_PPN")) + CDbl(dsP.Tables("TJUALA").Rows(r).Item("LAIN2"))
                    ' InvariantCulture keeps a dot as the decimal separator whatever the machine
                    ' locale.
                    ExecuteSQL("UPDATE TJUALA SET NETTO='" & netto.ToString(System.Globalization.CultureInfo.InvariantCulture) & "' WHERE NO_FAKTUR='" & faktur.Replace("\", "\\").Replace("'", "''") & "'")
                    ' The format "0,##0" shows whole numbers with thousands grouping, so fractions
                    ' are rounded only in the log, not in the stored value.
                    MemoEdit1.Text = MemoEdit1.Text & dsP.Tables("TJUALA").Rows.Count & " data | " & r + 1 & ". " & faktur & " | Disc : " & CDbl(dsP.Tables("TJUALA").Rows(r).Item("DISC")).ToString("0,##0") & ", Netto : " & netto.ToString("0,##0") & " - OK " & vbNewLine
                    MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length) : MemoEdit1.ScrollToCaret() : MemoEdit1.Update()
                Catch ex As Exception
                    MemoEdit1.Text = MemoEdit1.Text & dsP.Tables("TJUALA").Rows.Count & " data | " & r + 1 & ". " & faktur & " - ERROR : " & ex.Message & vbNewLine
                    MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length) : MemoEdit1.ScrollToCaret() : MemoEdit1.Update()
                End Try
            Next
            MemoEdit1.Text = MemoEdit1.Text & "======================================================================================================================" & vbNewLine
            MemoEdit1.Text = MemoEdit1.Text & "PROSES COMPLETED" & vbNewLine & vbNewLine
            MemoEdit1.Select(MemoEdit1.Text.Length, MemoEdit1.Text.Length) : MemoEdit1.ScrollToCaret() : MemoEdit1.Update()
        End If
    End Sub

    Private Sub frmRefreshNettoPenjualan_Load(sender As Object, e As EventArgs) Handles Me.Load
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub frmRefreshNettoPenjualan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
End Class
