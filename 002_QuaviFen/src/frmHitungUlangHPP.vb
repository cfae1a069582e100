' Recalculates sales cost figures from a form, either over a date range or for one IMEI. The run
' button chooses the path from the radio group and the combo box, then calls HitungPPn, HitungT1
' or HitungT2. HitungTotalFaktur first selects the matching invoices. For each invoice it reads
' the header charges, divides them by the invoice's total quantity, and writes each line's share
' back to TJUALB while a progress form tracks the loop.
Imports BELREVEX.CELLULAR
Partial Public Class frmHitungUlangHPP
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Index 0 is the date-range path: when the box is checked the PPn step runs first, then
        ' combo index 0 or 1 picks the routine, and any other combo index runs nothing. Any other
        ' radio index needs an IMEI and then runs HitungT1.
        If RadioGroup1.SelectedIndex = 0 Then
            If CheckEdit1.Checked = True Then
                HitungPPn()
            End If
            Select Case ImageComboBoxEdit1.SelectedIndex
                Case 0
                    HitungT1()
                Case 1
                    HitungT2()
            End Select
        Else
            If txtIMEI.Text = "" Then
                MsgBox("Isi No IMEI dahulu...", MsgBoxStyle.Information, "Perhatian")
                txtIMEI.Focus()
            Else

                HitungT1()
            End If
        End If
    End Sub

    Private Sub frmHitungUlangHPP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default range runs from the first day of the current month up to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub HitungTotalFaktur()
        Try
            lblJudulProses.Text = "HITUNG TOTAL FAKTUR ..."
            lblJudulProses.Update()

            sSQL = "SELECT A.NO_FAKTUR FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
            ' The range is inclusive on both ends because BETWEEN compares DATE(A.TGL) with the
            ' two formatted dates.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If txtKlpBarang.Text <> "" Then
                sSQL = sSQL & "AND B.KLP='" & EscapeSql(txtKlpBarang.Text) & "' " & vbCrLf
            End If
            If txtKodeBarang.Text <> "" Then
                ' When an item code is given, it is applied together with any group condition above.
                sSQL = sSQL & "AND B.KODE='" & EscapeSql(txtKodeBarang.Text) & "' " & vbCrLf
            End If

            ' Only invoices with a positive sum of header charges need spreading, and GROUP BY
            ' turns the join's one row per line into one row per invoice.
            sSQL = sSQL + "AND A.DISC+A.ONGKOS+A.NILAI_PPN+A.LAIN2>0 "
            sSQL += "GROUP BY A.NO_FAKTUR "

            Dim DS As New DataSet
            DS = GetDataSet("TJUALA", sSQL)

            If DS.Tables("TJUALA").Rows.Count > 0 Then
                frmProgress.Show(frmUtama)
                frmProgress.Text = "HITUNG TOTAL FAKTUR ..."
                frmProgress.PB.Properties.Minimum = 0
                ' PerformStep runs once per invoice, so a maximum of count minus one fills the bar
                ' on the last row.
                frmProgress.PB.Properties.Maximum = DS.Tables("TJUALA").Rows.Count - 1
                frmProgress.PB.Properties.Step = 1

                Dim FIELD As Double
                Dim FDISC, FONGKOS, FPPN, FLAIN2 As Double

                For n = 0 To DS.Tables("TJUALA").Rows.Count - 1

                    ' The label shows how many invoices remain, then the current invoice number.
                    frmProgress.lblInfo.Text = (DS.Tables("TJUALA").Rows.Count - 1) - n & " - " & DS.Tables("TJUALA").Rows(n).Item("NO_FAKTUR").ToString
                    frmProgress.lblInfo.Update()

                    Dim NO_FAKTUR As String = DS.Tables("TJUALA").Rows(n).Item("NO_FAKTUR").ToString
                    FIELD = GetFieldValue("TJUALB", "NO_FAKTUR='" & EscapeSql(NO_FAKTUR) & "'", "IFNULL(SUM(QTY),0)", "")

                    ' Each per-unit share is truncated toward zero. For example, DISC 1000 over a
                    ' quantity of 3 gives 333, so a line with QTY 2 gets 666 and 1 of the header
                    ' amount is left unassigned.
                    FDISC = Math.Truncate(GetFieldValue("TJUALA", "NO_FAKTUR='" & EscapeSql(NO_FAKTUR) & "'", "DISC", "") / FIELD)
                    FONGKOS = Math.Truncate(GetFieldValue("TJUALA", "NO_FAKTUR='" & EscapeSql(NO_FAKTUR) & "'", "ONGKOS", "") / FIELD)
                    FPPN = Math.Truncate(GetFieldValue("TJUALA", "NO_FAKTUR='" & EscapeSql(NO_FAKTUR) & "'", "NILAI_PPN", "") / FIELD)
                    FLAIN2 = Math.Truncate(GetFieldValue("TJUALA", "NO_FAKTUR='" & EscapeSql(NO_FAKTUR) & "'", "LAIN2", "") / FIELD)

                    sSQL = "UPDATE TJUALB SET FDISC=QTY*" & FDISC & ",FONGKOS=QTY*" & FONGKOS & ",FPPN=QTY*" & FPPN & ",FLAIN2=QTY*" & FLAIN2 & " WHERE NO_FAKTUR='" & EscapeSql(NO_FAKTUR) & "' "
                    ExecuteSQL(sSQL)

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()

                Next
                frmProgress.Close()
            End If

        Catch ex As Exception
            ' On failure the progress form is closed only if it is showing, so the dialog is not
            ' left open.
            If frmProgress.Visible Then frmProgress.Close()
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
