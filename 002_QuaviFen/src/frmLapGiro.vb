' Produces a printed report over TUMBELI rows. On print, it rebuilds the shared LUANGMUKA table
' from TUMBELI joined to supplier names and to any payment lines that reference each row. It
' filters by a date range and an optional invoice number or range, then opens the LUangMukaBeli
' report with the date range and company name as parameters. Enter moves focus from the first
' invoice box to the second, then to the start and end dates, and Enter on the end date starts
' printing. F1 or the edit button opens a lookup that fills an invoice box.
Imports BELREVEX.CELLULAR

Public Class frmLapGiro

    Private Sub CreateTempTable()
        Try
            ' Empties LUANGMUKA first, so the report reads only the rows inserted by this run and
            ' not rows left from an earlier one.
            Call ExecuteSQL("DELETE FROM LUANGMUKA")

            sSQL = "INSERT INTO LUANGMUKA (NO_FAKTUR,REF,TGL,RELASI,TIPE_BAYAR,NILAI,KET,VOUCHER,TGL_BAYAR,BAYAR) " & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA AS RELASI,A.TIPE_BAYAR,A.NILAI,CONCAT(A.KET,' ',A.KET2,' ',A.KET3,' ',A.KET4) AS KET," & vbCrLf
            ' The LEFT JOIN keeps rows with no payment. IFNULL then gives them an empty voucher,
            ' the row's own date as payment date and a zero amount. A row matched by two payment
            ' lines yields two report rows.
            sSQL = sSQL & "IFNULL(C.VOUCHER,'') AS VOUCHER,IFNULL(C.TGL,A.TGL) AS TGL_BAYAR,IFNULL(C.BAYAR,0) AS BAYAR" & vbCrLf
            sSQL = sSQL & "FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE" & vbCrLf
            sSQL = sSQL & "LEFT JOIN (SELECT TA.VOUCHER,TA.TGL,TB.BAYAR,TB.UANG_MUKA FROM TPEMBAYARANA TA INNER JOIN TPEMBAYARANB TB ON TA.VOUCHER=TB.VOUCHER) C ON A.NO_FAKTUR=C.UANG_MUKA " & vbCrLf
            ' DATE() drops the time part. A range ending at Now() therefore still includes every
            ' row from that whole day.
            sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' With only the first box filled, the match is exact. With both filled, BETWEEN
            ' applies as an inclusive string range. With the first box empty, no invoice filter is
            ' added, even if the second box is filled.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND A.NO_FAKTUR BETWEEN '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            Call ExecuteSQL(sSQL)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sSelection As String = ""
        ' Shows the progress form before the table is rebuilt.
        frmProgress2.Show()

        Call CreateTempTable()

        ' aField and aValue pair by index. RangeTgl becomes both dates as dd/MM/yyyy joined by " -
        ' ", and NamaPerusahaan is read from MSYSTEM.
        Dim aField() = {"RangeTgl", "NamaPerusahaan"}
        Dim aValue() = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' The report binds to LUANGMUKA, so CreateTempTable must run before this call.
        Call ShowReportRibbon(Application.StartupPath & "\Report\LUangMukaBeli.repx",
                              sSelection, aField, aValue, "Print Laporan Uang Muka Pembelian", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapGiro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub frmLapGiro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now()
        cboTipeGiro.Focus()
    End Sub

    Private Sub frmLapGiro_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' ShowPrompt returns True only when a row is picked. sValues(0) then holds the first
        ' selected column, NO_FAKTUR.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE", "TUMBELI", New String() {"No Faktur", "Ref", "Tanggal", "Supplier"}, False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the upper bound of the invoice range.
            txtFaktur_s.Focus()
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the same lookup as the edit button.
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE", "TUMBELI", New String() {"No Faktur", "Ref", "Tanggal", "Supplier"}, False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE", "TUMBELI", New String() {"No Faktur", "Ref", "Tanggal", "Supplier"}, False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        ' Enter moves from the invoice range to the start date.
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA FROM TUMBELI A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE", "TUMBELI", New String() {"No Faktur", "Ref", "Tanggal", "Supplier"}, False, New String() {"NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the start date moves to the end date.
            dtTgl_s.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on the last field runs the same handler as the print button.
            Me.SimpleButton1.PerformClick()
            Exit Sub
        End If
    End Sub
End Class
