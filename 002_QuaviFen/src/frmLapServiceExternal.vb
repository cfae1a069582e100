' Builds and prints a report of goods sent out for external service. Pressing the print button
' fills the table LSERVICEEXT from qry_Lkirimserv and then opens LServiceKirim.repx. The rows are
' filtered by date range, supplier code, USER_SERAH code and one NO_NOTA or a range of them, and
' SORT1 is picked by cboRekap. Each lookup box opens ShowPrompt from its button or F1 and copies a
' code from the shared sValues array. The handlers and createTempTable all write the shared sSQL
' variable, so a query built there lasts only until the next handler runs.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR
Public Class frmLapServiceExternal
    ''' <summary>
    ''' Doubles each backslash and single quote so the text can sit inside a quoted MySQL literal;
    ''' O'Neil becomes O''Neil and a\b becomes a\\b. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlEscape(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Empties LSERVICEEXT first, so each run holds only the rows of the current filter and none
    ''' left from an earlier print.
    ''' </summary>
    Private Sub createTempTable()
        Try
            ExecuteSQL("DELETE FROM LSERVICEEXT")
            ' This default applies when cboRekap has no selection (index -1) or an index above 6,
            ' so SORT1 then holds the supplier name.
            Dim sSort1Value As String = "(SELECT NAMA FROM MSUPPLIER WHERE KODE=SUPP)"
            ' The chosen text is put into the SELECT list as an expression for each row. Cases 0
            ' and 1 look up a name from a code, and case 4 turns TGL into day-first text.
            Select Case cboRekap.SelectedIndex
                Case 0
                    sSort1Value = "(SELECT NAMA FROM MSUPPLIER WHERE KODE=SUPP)" 'SUPP
                Case 1
                    sSort1Value = "(SELECT NAMA FROM MKARYAWAN WHERE KODE=USER_SERAH)" 'USER_SERAH
                Case 2
                    sSort1Value = "NO_NOTA" 'NO_NOTA
                Case 3
                    sSort1Value = "REF" 'REF
                Case 4
                    sSort1Value = "DATE_FORMAT(TGL,'%d/%m/%Y')" 'TGL
                Case 5
                    sSort1Value = "NAMA" 'NAMA PRODUK
                Case 6
                    sSort1Value = "NPEMILIK" 'NPEMILIK
            End Select
            sSQL = "INSERT INTO LSERVICEEXT(SORT1,REF,TGL,USER_SERAH,SUPP,KET,NO_NOTA,KLP,KODE,SN,NAMA,JTGL,PEMILIK,NPEMILIK,KELENGKAPAN1,KELENGKAPAN2,KELENGKAPAN3,KELENGKAPAN4,KELENGKAPAN5,KELENGKAPAN6,KELENGKAPAN7,KELENGKAPAN8,KELENGKAPAN9,KELENGKAPAN_KET,NO_KG,INPOS,RECNUM) " & vbCrLf
            sSQL = sSQL & "SELECT " & sSort1Value & ",REF,TGL,USER_SERAH,SUPP,KET,NO_NOTA,KLP,KODE,SN,NAMA,JTGL,PEMILIK,NPEMILIK,KELENGKAPAN1,KELENGKAPAN2,KELENGKAPAN3,KELENGKAPAN4,KELENGKAPAN5,KELENGKAPAN6,KELENGKAPAN7,KELENGKAPAN8,KELENGKAPAN9,KELENGKAPAN_KET,NO_KG,INPOS,RECNUM FROM qry_Lkirimserv " & vbCrLf
            ' DATE(TGL) drops the time part, so a row stamped late on the end day is still in
            ' range. Both bounds are sent as yyyy/MM/dd text.
            sSQL = sSQL & "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            If Not txtSupplier.Text = "" Then
                sSQL = sSQL & "AND SUPP='" & SqlEscape(txtSupplier.Text) & "' " & vbCrLf
            End If
            If Not txtDivisi.Text = "" Then
                sSQL = sSQL & "AND USER_SERAH='" & SqlEscape(txtDivisi.Text) & "' " & vbCrLf
            End If
            ' With only the first box filled, the match is exact. With both filled, NO_NOTA is
            ' compared as a string range, both ends included. With only the second box filled, no
            ' NO_NOTA filter is added.
            If Not txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND NO_NOTA='" & SqlEscape(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf Not txtFaktur_d.Text = "" And Not txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND NO_NOTA BETWEEN '" & SqlEscape(txtFaktur_d.Text) & "' AND '" & SqlEscape(txtFaktur_s.Text) & "' " & vbCrLf
            End If
            ' On any failure the message is shown and the error is passed on, so the caller does not open the report.
            ExecuteSQL(sSQL)
        Catch ex As Exception
            MsgBox(ex.Message)
            Throw
        End Try
    End Sub
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sCriteria As String = ""
        frmProgress2.Show()
        Try
            createTempTable()
        Catch
            frmProgress2.Close()
            Return
        End Try
        ' Names and values pair by position. RangeTgl gets text such as "dd/MM/yyyy s.d
        ' dd/MM/yyyy", and NamaPerusahaan is read from MSYSTEM with an empty condition.
        Dim fieldNames() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim fieldValues() As String = {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' sCriteria is never changed from empty in this method.
        ShowReportRibbon(Application.StartupPath & "\Report\LServiceKirim.repx", sCriteria, fieldNames, fieldValues, "Print Laporan Service External", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1D, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub frmLapServiceExternal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Sending Tab moves focus to the next control, so Enter steps through the filter
            ' fields.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapServiceExternal_Load(sender As Object, e As EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        txtSupplier.Focus()
        ' The default range runs from the first day of the current month to the present moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    Private Sub txtPelanggan_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSupplier.ButtonClick
        ' The prompt lists NAMA, KODE, AL1 in that order, so sValues(1) is the supplier code.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"},
                    False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupplier.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupplier.KeyDown
        ' Key code 112 is F1, which opens the same prompt as the edit button.
        If e.KeyCode = 112 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"},
                    False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupplier.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupplier.EditValueChanged
        ' Runs on every change, typing or a prompt pick. A code with no match shows an empty name
        ' because of the "" default.
        txtNamaSupplier.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlEscape(txtSupplier.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtTeknisi_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtDivisi.ButtonClick
        ' Lists MKARYAWAN rows, and the chosen code goes into txtDivisi, which filters USER_SERAH
        ' in the report.
        If ShowPrompt("Prompt Divisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN", {"Nama", "Kode", "Alamat"},
                    False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtDivisi.Text = sValues(1)
        End If
    End Sub

    Private Sub txtTeknisi_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDivisi.KeyDown
        If e.KeyCode = 112 Then
            If ShowPrompt("Prompt Divisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN", {"Nama", "Kode", "Alamat"},
                    False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtDivisi.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtTeknisi_EditValueChanged(sender As Object, e As EventArgs) Handles txtDivisi.EditValueChanged
        txtNamaDivisi.Text = GetFieldValue("MKARYAWAN", "KODE='" & SqlEscape(txtDivisi.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Lists one row per NO_NOTA, with TOTAL as the count of its serial numbers. The LEFT JOIN
        ' keeps a delivery with no detail rows, and its TOTAL is then 0. sValues(0) is BUKTI,
        ' which is NO_NOTA.
        sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,A.TGL,COUNT(B.SN) AS TOTAL,A.KET,A.ICETAK "
        sSQL = sSQL & "FROM TKIRIMSERVICEA A LEFT JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA "
        sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL,A.KET,A.ICETAK "
        If ShowPrompt("Prompt Service", sSQL, "TKIRIMSERVICEA", {"No Kirim", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"},
                    True, {"BUKTI DESC"}, {150, 100, 100, 100, 200, 60}, {True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = 112 Then
            sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,A.TGL,COUNT(B.SN) AS TOTAL,A.KET,A.ICETAK "
            sSQL = sSQL & "FROM TKIRIMSERVICEA A LEFT JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA "
            sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL,A.KET,A.ICETAK "
            If ShowPrompt("Prompt Service", sSQL, "TKIRIMSERVICEA", {"No Kirim", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"},
                    True, {"BUKTI DESC"}, {150, 100, 100, 100, 200, 60}, {True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        ' Same list as the first invoice box, but the pick fills the upper end of the NO_NOTA
        ' range.
        sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,A.TGL,COUNT(B.SN) AS TOTAL,A.KET,A.ICETAK "
        sSQL = sSQL & "FROM TKIRIMSERVICEA A LEFT JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA "
        sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL,A.KET,A.ICETAK "
        If ShowPrompt("Prompt Service", sSQL, "TKIRIMSERVICEA", {"No Kirim", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"},
                    True, {"BUKTI DESC"}, {150, 100, 100, 100, 200, 60}, {True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        ' F1 opens the same list for the upper end of the range.
        If e.KeyCode = 112 Then
            sSQL = "SELECT A.NO_NOTA AS BUKTI,A.REF,A.TGL,COUNT(B.SN) AS TOTAL,A.KET,A.ICETAK "
            sSQL = sSQL & "FROM TKIRIMSERVICEA A LEFT JOIN TKIRIMSERVICEB B ON A.NO_NOTA=B.NO_NOTA "
            sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL,A.KET,A.ICETAK "
            If ShowPrompt("Prompt Service", sSQL, "TKIRIMSERVICEA", {"No Kirim", "Ref", "Tanggal", "Total", "Keterangan", "Cetak"},
                    True, {"BUKTI DESC"}, {150, 100, 100, 100, 200, 60}, {True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

End Class
