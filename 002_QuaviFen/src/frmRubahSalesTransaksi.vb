' Reassigns the salesman code on one customer's sales documents within a date range. The user
' picks a customer and a salesman, by typing a code or through a lookup prompt opened with the
' edit button or F1; each code change refreshes the matching name box. SimpleButton1 runs Proses,
' which checks both codes against their master tables. For each ticked CheckEdit it then reads the
' matching document numbers from one table and rewrites SALESMAN one document at a time, updating
' a progress bar and labels as it goes. The shared sSQL field is rebuilt before every query.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX

Public Class frmRubahSalesTransaksi

    Private Sub frmRubahSalesTransaksi_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmRubahSalesTransaksi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The default range runs from the first day of the current month to now; DateSerial(year,
        ' month, 1) gives, for example, the 1st whenever today is the 20th.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' The labels are cleared after Proses returns for any reason, including the early exits on
        ' a missing or unknown code, so no stale document number or count stays on screen.
        Proses()
        lblInfo.Text = ""
        lblJudulProses.Text = ""
        lblPersen.Text = ""
        lblInfo.Update()
        lblJudulProses.Update()
        lblPersen.Update()
    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so a code can sit inside a quoted SQL literal, for
    ''' example O'Neil becomes O''Neil and a\b becomes a\\b; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub Proses()
        ' Any exception that escapes a loop ends processing and is shown; the completion message
        ' comes only when processing ran to the end.
        Try
            ' Validation runs customer first, then salesman, and stops at the first problem,
            ' putting focus on the offending box so no update runs with a blank or unknown code.
            If txtPelanggan_d.Text = "" Then
                MsgBox("Pilih pelanggan dahulu..", MsgBoxStyle.Information, "Error")
                txtPelanggan_d.Focus()
                Exit Sub
            Else
                If Not bValidFieldValue("MPELANGGAN", "KODE='" + SqlText(txtPelanggan_d.Text) + "'") Then
                    MsgBox("Salah kode pelanggan..", MsgBoxStyle.Information, "Error")
                    txtPelanggan_d.Focus()
                    Exit Sub
                End If
            End If
            If txtSalesman.Text = "" Then
                MsgBox("Pilih salesman dahulu..", MsgBoxStyle.Information, "Error")
                txtSalesman.Focus()
                Exit Sub
            Else
                If Not bValidFieldValue("MSALESMAN", "KODE='" + SqlText(txtSalesman.Text) + "'") Then
                    MsgBox("Salah kode salesman..", MsgBoxStyle.Information, "Error")
                    txtSalesman.Focus()
                    Exit Sub
                End If
            End If

            ' The three sections run in a fixed order (sales, sales returns, return replacements),
            ' and each runs only when its own box is ticked; with none ticked, only the completion
            ' message appears.
            If CheckEdit1.Checked Then
                lblJudulProses.Text = "PROSES RUBAH SALESMAN DI TRANSAKSI PENJUALAN"
                lblJudulProses.Update()
                ' DATE(TGL) drops the time of day and BETWEEN includes both ends, so a range of
                ' the 1st to the 15th also catches documents stamped late on the 15th even when
                ' dtTgl_s holds an earlier time.
                sSQL = "SELECT SALESMAN,NO_FAKTUR FROM TJUALA WHERE PELANGGAN='" + SqlText(txtPelanggan_d.Text) + "' AND DATE(TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' AND '" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' ORDER BY NO_FAKTUR"
                Dim dsTEMP As New DataSet
                dsTEMP = GetDataSet("TJUALA", sSQL)
                ' When no document matches, the progress bar is left as it was, so it may still
                ' show the previous section's final position.
                If dsTEMP.Tables("TJUALA").Rows.Count > 0 Then
                    PB12.Properties.Minimum = 0
                    ' Maximum equals the row count and each finished document adds one step, so
                    ' the bar is full after the last row.
                    PB12.Properties.Maximum = dsTEMP.Tables("TJUALA").Rows.Count
                    PB12.Properties.Step = 1
                    PB12.Position = 0
                    For i = 0 To dsTEMP.Tables("TJUALA").Rows.Count - 1
                        ' ExecuteSQL reports a failure on one document itself, so the remaining
                        ' documents are still updated.
                        Try
                            lblInfo.Text = dsTEMP.Tables("TJUALA").Rows(i)("NO_FAKTUR").ToString
                            lblInfo.Update()

                            ' The update matches on NO_FAKTUR alone, the number just read for this
                            ' customer and date range, and replaces SALESMAN with the code from
                            ' txtSalesman.
                            sSQL = "UPDATE TJUALA SET SALESMAN='" + SqlText(txtSalesman.Text) + "' WHERE NO_FAKTUR='" + SqlText(dsTEMP.Tables("TJUALA").Rows(i)("NO_FAKTUR").ToString) + "'"
                            ExecuteSQL(sSQL)

                            PB12.PerformStep()
                            PB12.Update()
                            ' Shows the count of documents left, including the one just finished:
                            ' with 5 rows it reads 5, 4, 3, 2, 1 and never shows 0.
                            lblPersen.Text = (dsTEMP.Tables("TJUALA").Rows.Count - i).ToString
                            lblPersen.Update()
                        Catch ex As Exception
                        End Try
                    Next
                End If
            End If

            ' Same select, loop and update as the sales section, applied to sales-return
            ' documents, with the progress bar reset for this table's row count.
            If CheckEdit2.Checked Then
                lblJudulProses.Text = "PROSES RUBAH SALESMAN DI TRANSAKSI RETUR PENJUALAN"
                lblJudulProses.Update()
                sSQL = "SELECT SALESMAN,NO_FAKTUR FROM TRETURJUALA WHERE PELANGGAN='" + SqlText(txtPelanggan_d.Text) + "' AND DATE(TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' AND '" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' ORDER BY NO_FAKTUR"
                Dim dsTEMP As New DataSet
                dsTEMP = GetDataSet("TRETURJUALA", sSQL)
                If dsTEMP.Tables("TRETURJUALA").Rows.Count > 0 Then
                    PB12.Properties.Minimum = 0
                    PB12.Properties.Maximum = dsTEMP.Tables("TRETURJUALA").Rows.Count
                    PB12.Properties.Step = 1
                    PB12.Position = 0
                    For i = 0 To dsTEMP.Tables("TRETURJUALA").Rows.Count - 1
                        Try
                            lblInfo.Text = dsTEMP.Tables("TRETURJUALA").Rows(i)("NO_FAKTUR").ToString
                            lblInfo.Update()

                            sSQL = "UPDATE TRETURJUALA SET SALESMAN='" + SqlText(txtSalesman.Text) + "' WHERE NO_FAKTUR='" + SqlText(dsTEMP.Tables("TRETURJUALA").Rows(i)("NO_FAKTUR").ToString) + "'"
                            ExecuteSQL(sSQL)

                            PB12.PerformStep()
                            PB12.Update()
                            lblPersen.Text = (dsTEMP.Tables("TRETURJUALA").Rows.Count - i).ToString
                            lblPersen.Update()
                        Catch ex As Exception
                        End Try
                    Next
                End If
            End If

            ' Same pattern again for return-replacement documents, the last of the three sections.
            If CheckEdit3.Checked Then
                lblJudulProses.Text = "PROSES RUBAH SALESMAN DI TRANSAKSI GANTI RETUR"
                lblJudulProses.Update()
                sSQL = "SELECT SALESMAN,NO_FAKTUR FROM TGANTIRETURA WHERE PELANGGAN='" + SqlText(txtPelanggan_d.Text) + "' AND DATE(TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") + "' AND '" + dtTgl_s.DateTime.ToString("yyyy/MM/dd") + "' ORDER BY NO_FAKTUR"
                Dim dsTEMP As New DataSet
                dsTEMP = GetDataSet("TGANTIRETURA", sSQL)
                If dsTEMP.Tables("TGANTIRETURA").Rows.Count > 0 Then
                    PB12.Properties.Minimum = 0
                    PB12.Properties.Maximum = dsTEMP.Tables("TGANTIRETURA").Rows.Count
                    PB12.Properties.Step = 1
                    PB12.Position = 0
                    For i = 0 To dsTEMP.Tables("TGANTIRETURA").Rows.Count - 1
                        Try
                            lblInfo.Text = dsTEMP.Tables("TGANTIRETURA").Rows(i)("NO_FAKTUR").ToString
                            lblInfo.Update()

                            sSQL = "UPDATE TGANTIRETURA SET SALESMAN='" + SqlText(txtSalesman.Text) + "' WHERE NO_FAKTUR='" + SqlText(dsTEMP.Tables("TGANTIRETURA").Rows(i)("NO_FAKTUR").ToString) + "'"
                            ExecuteSQL(sSQL)

                            PB12.PerformStep()
                            PB12.Update()
                            lblPersen.Text = (dsTEMP.Tables("TGANTIRETURA").Rows.Count - i).ToString
                            lblPersen.Update()
                        Catch ex As Exception
                        End Try
                    Next
                End If
            End If

            ' Reached only after all ticked sections finish, whether or not any rows matched.
            MsgBox("Proses selesai", MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        ' Runs on every edit, including when the prompt fills the box, so the name follows each
        ' keystroke; a code with no match shows the empty default passed as the last argument.
        txtNamaPelanggan_d.Text = BELREVEX.CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" + SqlText(txtPelanggan_d.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' The prompt lists NAMA, KODE and AL1 from every customer, with headers and widths given
        ' in that same column order.
        If ShowPrompt("Prompt Pelanggan", _
                      "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                      "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, _
                      False, _
                      New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, _
                      ModulGlobal.enumMaster.BUKAN_MASTER, _
                      ModuleProject.eJTrans.Master, _
                      "", _
                      "") Then
            ' Index 1 is the second prompt value, which lines up with KODE in the prompt's column
            ' list, so the box receives the code rather than the name.
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the same customer prompt as the edit button, so both paths fill the box the
            ' same way.
            If ShowPrompt("Prompt Pelanggan", _
                          "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                          "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, _
                          False, _
                          New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, _
                          ModulGlobal.enumMaster.BUKAN_MASTER, _
                          ModuleProject.eJTrans.Master, _
                          "", _
                          "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub


    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        ' Same lookup as for the customer, here against MSALESMAN, so the salesman name box tracks
        ' the typed or picked code.
        txtNamaSalesman.Text = BELREVEX.CELLULAR.GetFieldValue("MSALESMAN", "KODE='" + SqlText(txtSalesman.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' The salesman prompt uses the same column layout as the customer prompt, so sValues(1)
        ' again holds the KODE value.
        If ShowPrompt("Prompt Salesman", _
                      "SELECT NAMA,KODE,AL1 FROM MSALESMAN", _
                      "MSALESMAN", _
                      New String() {"Nama", "Kode", "Alamat"}, _
                      False, _
                      New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, _
                      New Boolean() {True, True, True}, _
                      ModulGlobal.enumMaster.BUKAN_MASTER, _
                      ModuleProject.eJTrans.Master, _
                      "", _
                      "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 gives the keyboard route to the same salesman prompt as the edit button.
            If ShowPrompt("Prompt Salesman", _
                          "SELECT NAMA,KODE,AL1 FROM MSALESMAN", _
                          "MSALESMAN", _
                          New String() {"Nama", "Kode", "Alamat"}, _
                          False, _
                          New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, _
                          New Boolean() {True, True, True}, _
                          ModulGlobal.enumMaster.BUKAN_MASTER, _
                          ModuleProject.eJTrans.Master, _
                          "", _
                          "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

End Class
