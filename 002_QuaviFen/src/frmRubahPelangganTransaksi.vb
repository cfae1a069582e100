' Moves sales, sales-return and return-replacement invoices from one customer code to another,
' within a date range and only for the tables whose check boxes are ticked. Both customer fields
' can be typed or picked from a lookup, and each field's name label follows its code. Proses
' validates both codes, then for each ticked table selects the matching invoice numbers and
' updates them one at a time, reusing the progress bar and labels. The status labels are cleared
' only after Proses has returned.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls
Imports MySql.Data.MySqlClient
Public Class frmRubahPelangganTransaksi
    ' Tabel :   TJUALA        ; di field PELANGGAN
    '           TRETURJUALA   ; di field PELANGGAN
    '           TGANTIRETURA  ; di field PELANGGAN


    Private Sub frmRubahPelangganTransaksi_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form from anywhere the form's KeyDown receives the key.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmRubahPelangganTransaksi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default range runs from the first day of the current month to today. For example, a
        ' form opened on the 20th covers days 1 to 20.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Proses shows its own completion or error message box before returning, so the labels
        ' below are cleared only after that box is dismissed, whatever the outcome.
        Proses()
        lblInfo.Text = ""
        lblJudulProses.Text = ""
        lblPersen.Text = ""
        lblInfo.Update()
        lblJudulProses.Update()
        lblPersen.Update()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    Private Sub Proses()
        ' Any error outside the per-invoice blocks, such as in validation or a SELECT, ends the
        ' run with an error message instead of the completion message.
        Try
            ' The checks run in a fixed order: source code filled, source code exists in
            ' MPELANGGAN, target code filled, target code exists. The first failure shows a
            ' message, moves focus to the offending field and stops before any table is touched.
            If txtPelanggan.Text = "" Then
                MsgBox("Pilih pelanggan dahulu..", MsgBoxStyle.Information, "Error")
                txtPelanggan.Focus()
                Exit Sub
            End If
            If bValidFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'") = False Then
                MsgBox("Salah kode pelanggan..", MsgBoxStyle.Information, "Error")
                txtPelanggan.Focus()
                Exit Sub
            End If
            If txtPelanggan_d.Text = "" Then
                MsgBox("Pilih rubah ke pelanggan dahulu..", MsgBoxStyle.Information, "Error")
                txtPelanggan_d.Focus()
                Exit Sub
            End If
            If bValidFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "'") = False Then
                MsgBox("Salah kode di rubah ke pelanggan..", MsgBoxStyle.Information, "Error")
                txtPelanggan_d.Focus()
                Exit Sub
            End If

            ' The three table blocks share this counter and each reassigns sSQL. They run in the
            ' order sales, return, replacement, and each runs only if its check box is ticked.
            Dim i As Integer
            If CheckEdit1.Checked = True Then       'TJUALA 
                lblJudulProses.Text = "PROSES RUBAH PELANGGAN DI TRANSAKSI PENJUALAN"
                lblJudulProses.Update()
                ' DATE(TGL) drops the time part, so BETWEEN includes whole days at both ends. With
                ' a range from the 1st to the 20th, an invoice stamped late on the 20th still
                ' matches. Codes are escaped before being placed inside the single quotes.
                sSQL = "SELECT NO_FAKTUR FROM TJUALA WHERE PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' AND DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' ORDER BY NO_FAKTUR"
                Dim dsData As New DataSet
                dsData = GetDataSet("TJUALA", sSQL)
                ' When no invoice matches, the progress bar is not reset and the loop is skipped.
                ' In that case the bar keeps whatever position an earlier table left it at.
                If dsData.Tables("TJUALA").Rows.Count > 0 Then
                    With PB12.Properties
                        .Minimum = 0
                        ' One step per invoice: the bar reaches Maximum only when every update in
                        ' the loop has completed without throwing.
                        .Maximum = dsData.Tables("TJUALA").Rows.Count
                        .Step = 1
                    End With
                    PB12.Position = 0
                    For i = 0 To dsData.Tables("TJUALA").Rows.Count - 1
                        ' ExecuteSQL reports a failing invoice itself and the loop goes on.
                        Try
                            lblInfo.Text = dsData.Tables("TJUALA").Rows(i)("NO_FAKTUR").ToString
                            lblInfo.Update()
                            ' Each invoice is updated by its own NO_FAKTUR instead of in one bulk
                            ' UPDATE on PELANGGAN. This lets the bar and labels advance per
                            ' invoice.
                            sSQL = "UPDATE TJUALA SET PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(dsData.Tables("TJUALA").Rows(i)("NO_FAKTUR").ToString) & "'"
                            ExecuteSQL(sSQL)
                            PB12.PerformStep()
                            PB12.Update()
                            ' The label shows a countdown, not a percentage, and it counts the
                            ' current row. With 5 invoices it shows 5 after the first (i=0) and 1
                            ' after the last (i=4).
                            lblPersen.Text = (dsData.Tables("TJUALA").Rows.Count - i).ToString
                            lblPersen.Update()
                        Catch ex As Exception

                        End Try
                    Next i
                End If
            End If

            ' Same select-then-update pattern as the sales block, applied to the return table. The
            ' progress bar is reset to this table's row count.
            If CheckEdit2.Checked = True Then       'TRETURJUALA 
                lblJudulProses.Text = "PROSES RUBAH PELANGGAN DI TRANSAKSI RETUR PENJUALAN"
                lblJudulProses.Update()
                sSQL = "SELECT NO_FAKTUR FROM TRETURJUALA WHERE PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' AND DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' ORDER BY NO_FAKTUR"
                Dim dsData As New DataSet
                dsData = GetDataSet("TRETURJUALA", sSQL)
                If dsData.Tables("TRETURJUALA").Rows.Count > 0 Then
                    With PB12.Properties
                        .Minimum = 0
                        .Maximum = dsData.Tables("TRETURJUALA").Rows.Count
                        .Step = 1
                    End With
                    PB12.Position = 0
                    For i = 0 To dsData.Tables("TRETURJUALA").Rows.Count - 1
                        Try
                            lblInfo.Text = dsData.Tables("TRETURJUALA").Rows(i)("NO_FAKTUR").ToString
                            lblInfo.Update()
                            sSQL = "UPDATE TRETURJUALA SET PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(dsData.Tables("TRETURJUALA").Rows(i)("NO_FAKTUR").ToString) & "'"
                            ExecuteSQL(sSQL)
                            PB12.PerformStep()
                            PB12.Update()
                            lblPersen.Text = (dsData.Tables("TRETURJUALA").Rows.Count - i).ToString
                            lblPersen.Update()
                        Catch ex As Exception
                        End Try
                    Next i

                End If
            End If


            ' Same pattern again for the replacement table. It is the last table processed before
            ' the completion message.
            If CheckEdit3.Checked = True Then       'TGANTIRETURA 
                lblJudulProses.Text = "PROSES RUBAH PELANGGAN DI TRANSAKSI GANTI RETUR"
                lblJudulProses.Update()
                sSQL = "SELECT NO_FAKTUR FROM TGANTIRETURA WHERE PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' AND DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' ORDER BY NO_FAKTUR"
                Dim dsData As New DataSet
                dsData = GetDataSet("TGANTIRETURA", sSQL)
                If dsData.Tables("TGANTIRETURA").Rows.Count > 0 Then
                    With PB12.Properties
                        .Minimum = 0
                        .Maximum = dsData.Tables("TGANTIRETURA").Rows.Count
                        .Step = 1
                    End With
                    PB12.Position = 0
                    For i = 0 To dsData.Tables("TGANTIRETURA").Rows.Count - 1
                        Try
                            lblInfo.Text = dsData.Tables("TGANTIRETURA").Rows(i)("NO_FAKTUR").ToString
                            lblInfo.Update()
                            sSQL = "UPDATE TGANTIRETURA SET PELANGGAN='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "' WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(dsData.Tables("TGANTIRETURA").Rows(i)("NO_FAKTUR").ToString) & "'"
                            ExecuteSQL(sSQL)
                            PB12.PerformStep()
                            PB12.Update()
                            lblPersen.Text = (dsData.Tables("TGANTIRETURA").Rows.Count - i).ToString
                            lblPersen.Update()
                        Catch ex As Exception
                        End Try
                    Next i

                End If
            End If
            ' The completion message is reached only when nothing outside the per-invoice blocks
            ' threw, even if no box was ticked or no invoice matched.
            MsgBox("Proses selesai", MsgBoxStyle.Information)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' The target name label is refreshed on every edit. Because the lookup's default is an
        ' empty string, an unknown or partial code blanks the label.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' The lookup lists NAMA, KODE and AL1 in that order, and index 1 of sValues is taken as
        ' the code. Reordering the SELECT columns would therefore fill the field with a different
        ' value.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same lookup as the edit button, so both ways of picking a target customer
    ''' behave alike.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' Mirrors the target field: the source name label follows the typed code and is cleared
        ' when no MPELANGGAN row has that KODE.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' Same prompt and column order as the target field. Index 1 again corresponds to KODE.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan.Text = sValues(1)
        End If

    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        ' F1 on the source field opens the same customer lookup as its edit button.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub


End Class
