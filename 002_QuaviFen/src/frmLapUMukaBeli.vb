' Fills the LUANGMUKA work table with advance records from TUMBELI, the supplier name from
' MSUPPLIER and any payment lines from TPEMBAYARANA/TPEMBAYARANB, then opens the
' LUangMukaBeli.repx report over that table. On each click the table is emptied, CreateTempTable
' runs once or twice depending on cboBatasan, and one UPDATE marks each advance paid or unpaid.
' The report is then shown with a filter string built alongside. The order matters: clearing comes
' first, and the LUNAS update runs after every insert so its sums see all rows. The filter fields
' share sSQL and the form's controls, and their Enter keys chain focus towards running the report.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Public Class frmLapUMukaBeli
    ''' <summary>
    ''' Appends rows without clearing the table. Each advance gets one row per matching payment
    ''' line, and bSaldoAwal chooses between the opening-balance range and the selected period.
    ''' </summary>
    Private Sub CreateTempTable(Optional bSaldoAwal As Boolean = False)
        Try
            sSQL = "INSERT INTO LUANGMUKA (NO_FAKTUR,REF,TGL,RELASI,TIPE_BAYAR,NILAI,KET,VOUCHER,TGL_BAYAR,BAYAR,LUNAS) " & vbCrLf
            sSQL += "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS RELASI,A.TIPE_BAYAR,A.NILAI,CONCAT(TRIM(A.KET),' ',A.KET2,' ',A.KET3,' ',A.KET4) AS KET," & vbCrLf
            sSQL += "IFNULL(C.VOUCHER,'') AS VOUCHER,IFNULL(C.TGL,A.TGL) AS TGL_BAYAR,IFNULL(C.BAYAR,0) AS BAYAR,'' AS LUNAS" & vbCrLf
            sSQL += "FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE" & vbCrLf
            ' Payments count only up to the end date, in both modes. The LEFT JOIN keeps advances
            ' with no payment as a single row with BAYAR 0 and the advance's own date as
            ' TGL_BAYAR.
            sSQL += "LEFT JOIN (SELECT TA.VOUCHER,TA.TGL,TB.BAYAR,TB.UANG_MUKA FROM TPEMBAYARANA TA INNER JOIN TPEMBAYARANB TB ON TA.VOUCHER=TB.VOUCHER WHERE DATE(TA.TGL)<='" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') C ON A.NO_FAKTUR=C.UANG_MUKA " & vbCrLf
            ' The two ranges do not overlap (before the start date versus start through end), so
            ' calling both modes inserts each advance at most once per payment line.
            If bSaldoAwal = False Then
                sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            Else
                sSQL += "WHERE DATE(A.TGL)<'" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            End If
            ' Only a start code gives an exact match, and both codes give an inclusive range. If
            ' only the end code is filled, no supplier filter is applied.
            If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
                sSQL += "AND A.SUPP='" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' " & vbCrLf
            ElseIf txtSupp_d.Text <> "" And txtSupp_s.Text <> "" Then
                sSQL += "AND A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "' " & vbCrLf
            End If
            ' The invoice-number filter follows the same rules as the supplier filter: start alone
            ' is exact, both make a range, and end alone is ignored.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL += "AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL += "AND A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ExecuteSQL(sSQL)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' r holds the filter expression passed to the report. It stays empty for the default
        ' choice, so the report shows every row.
        Dim r As String = ""
        frmProgress2.Show()
        ' Clearing first keeps rows from earlier runs from piling up and inflating the SUM(BAYAR)
        ' used for LUNAS.
        ExecuteSQL("DELETE FROM LUANGMUKA")
        ' Index 1 is the opening balance, 2 the period, 3 both, and 4 the period's paid advances.
        ' Indexes 1 to 3 keep only unpaid rows.
        If cboBatasan.SelectedIndex = 1 Then
            ' If the user answers No, nothing is inserted after the DELETE, so the report runs on
            ' an empty table.
            If MsgBox("Dibutuhkan waktu agak lama untuk menampilkan Saldo Awal." & vbCrLf & "Apakah ingin tetap dilanjutkan?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                CreateTempTable(True)
                r += "[LUNAS]='N'" & vbCrLf
            End If
        ElseIf cboBatasan.SelectedIndex = 2 Then
            CreateTempTable(False)
            r += "[LUNAS]='N'" & vbCrLf
        ElseIf cboBatasan.SelectedIndex = 3 Then
            If MsgBox("Dibutuhkan waktu agak lama untuk menampilkan Saldo Awal." & vbCrLf & "Apakah ingin tetap dilanjutkan?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
                CreateTempTable(True)
                ' The opening balance and the period are loaded one after the other into the same
                ' table before the shared LUNAS update.
                CreateTempTable(False)
                r += "[LUNAS]='N'" & vbCrLf
            End If
        ElseIf cboBatasan.SelectedIndex = 4 Then
            CreateTempTable(False)
            r += "[LUNAS]='Y'" & vbCrLf
        Else
            ' Any other selection loads the period with no LUNAS filter.
            CreateTempTable(False)
        End If
        ' The subquery sums all payment rows per advance. For example, NILAI 1,000,000 with
        ' payments of 600,000 and 400,000 sums to 1,000,000, giving 'Y'. With only the 600,000
        ' payment the result is 'N', and an advance with no payments sums to 0. The Y/N is copied
        ' onto every row of that advance.
        sSQL = "UPDATE LUANGMUKA INNER JOIN " & vbCrLf
        sSQL += "(SELECT NO_FAKTUR,NILAI,SUM(BAYAR) AS BAYAR,CASE WHEN NILAI=SUM(BAYAR) THEN 'Y' ELSE 'N' END AS TIPE_LUNAS FROM LUANGMUKA GROUP BY NO_FAKTUR,NILAI) TBA ON LUANGMUKA.NO_FAKTUR=TBA.NO_FAKTUR " & vbCrLf
        sSQL += "SET LUANGMUKA.LUNAS=TBA.TIPE_LUNAS " & vbCrLf
        ExecuteSQL(sSQL)
        ' The report receives the period as "dd/MM/yyyy - dd/MM/yyyy" and the company name read
        ' from MSYSTEM, with an empty string if it is missing.
        ShowReportRibbon(Application.StartupPath & "\Report\LUangMukaBeli.repx",
                                       r, {"RangeTgl", "NamaPerusahaan"}, {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()},
                                       "Print Laporan Uang Muka Pembelian", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapUMukaBeli_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmLapUMukaBeli_Load(sender As Object, e As EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default period runs from the first day of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapUMukaBeli_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' sValues(1) is the second column of the prompt query, KODE, so the box gets the supplier
        ' code and not the name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        ' Pressing Enter walks the filter fields in order: supplier start, supplier end, invoice
        ' start, invoice end, then the two dates. F1 opens the same lookup as the field's button.
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE", "TUMBELI", {"No Faktur", "Ref", "Tanggal", "Supplier"}, False, {"NO_FAKTUR DESC"}, {150, 100, 100, 200}, {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            ' sValues(0) is NO_FAKTUR, the first column of the invoice prompt query.
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE", "TUMBELI", {"No Faktur", "Ref", "Tanggal", "Supplier"}, False, {"NO_FAKTUR DESC"}, {150, 100, 100, 200}, {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE", "TUMBELI", {"No Faktur", "Ref", "Tanggal", "Supplier"}, False, {"NO_FAKTUR DESC"}, {150, 100, 100, 200}, {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE", "TUMBELI", {"No Faktur", "Ref", "Tanggal", "Supplier"}, False, {"NO_FAKTUR DESC"}, {150, 100, 100, 200}, {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        ' Enter on the end date runs the report directly, ending the Enter chain.
        If e.KeyCode = Keys.Enter Then SimpleButton1.PerformClick()
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        ' Each change looks up the supplier name for the typed code and shows an empty string when
        ' no supplier matches.
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp_d.Text) & "'", "NAMA", "").ToString()
    End Sub
End Class
