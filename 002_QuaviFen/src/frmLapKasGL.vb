' Gathers filters for a cash-voucher ledger report, fills a per-user work table from them and
' opens the printed report. Load sets a default date range, and lookup prompts fill the voucher
' range and account boxes from the rows picked. The print button deletes the current user's rows
' in LKAS_GL, inserts fresh rows from TKASA/TKASB joined to MPERKIRAAN, then opens LKasGL.repx
' filtered on that user's UID. That delete, insert and show order is needed so the report reads
' only this run's rows. The lookups pass their query through the shared sSQL and read the picked
' row back from ModulGlobal.sValues.
Imports BELREVEX.CELLULAR
Public Class frmLapKasGL

    Private Sub frmLapKasGL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'LOGO
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to now, e.g. a run on the
        ' 17th covers the 1st through the 17th.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

    End Sub

    Private Sub frmLapKasGL_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form from anywhere, as the close button does.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Doubles backslashes, then single quotes, so a value can sit inside a quoted SQL literal,
    ''' e.g. a'b\c becomes a''b\\c.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    Private Sub txtKode_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKode_d.ButtonClick
        ' Lists each voucher header with the sum of its detail amounts; the LEFT JOIN with IFNULL
        ' keeps a header with no detail lines, showing 0 instead of dropping it.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.JUMLAH),0) AS JUMLAH,A.ICETAK "
        sSQL &= "FROM TKASA A LEFT JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR "
        sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.ICETAK "
        ' sValues is read only when ShowPrompt returns True; index 0 is BUKTI, the voucher number,
        ' which becomes the start of the range.
        If ModulGlobal.ShowPrompt("Prompt Kas Masuk GL", sSQL, "TKASA", New String() {"No. Faktur", "Ref", "Tanggal", "Jumlah", "Cetak"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKode_d.Text = ModulGlobal.sValues(0)
        End If
    End Sub

    Private Sub txtKode_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode_d.KeyDown
        ' F1 opens the same lookup as the edit button.
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.JUMLAH),0) AS JUMLAH,A.ICETAK "
            sSQL &= "FROM TKASA A LEFT JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR "
            sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.ICETAK "
            If ModulGlobal.ShowPrompt("Prompt Kas Masuk GL", sSQL, "TKASA", New String() {"No. Faktur", "Ref", "Tanggal", "Jumlah", "Cetak"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKode_d.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as for the start box, but the pick fills the end of the voucher range.
    ''' </summary>
    Private Sub txtKode_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKode_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.JUMLAH),0) AS JUMLAH,A.ICETAK "
        sSQL &= "FROM TKASA A LEFT JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR "
        sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.ICETAK "
        If ModulGlobal.ShowPrompt("Prompt Kas Masuk GL", sSQL, "TKASA", New String() {"No. Faktur", "Ref", "Tanggal", "Jumlah", "Cetak"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtKode_s.Text = ModulGlobal.sValues(0)
        End If
    End Sub

    Private Sub txtKode_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKode_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,A.TGL,IFNULL(SUM(B.JUMLAH),0) AS JUMLAH,A.ICETAK "
            sSQL &= "FROM TKASA A LEFT JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR "
            sSQL &= "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.ICETAK "
            If ModulGlobal.ShowPrompt("Prompt Kas Masuk GL", sSQL, "TKASA", New String() {"No. Faktur", "Ref", "Tanggal", "Jumlah", "Cetak"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKode_s.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub

    Private Sub txtTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") = True Then
            ' Index 1 is KODE, the second column of the query, so the box stores the code rather
            ' than the name.
            txtTipeBayar.Text = ModulGlobal.sValues(1)
        End If
    End Sub

    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.TIPEBAYAR, ModuleProject.eJTrans.Master, "", "") = True Then
                txtTipeBayar.Text = ModulGlobal.sValues(1)
            End If
        End If
    End Sub

    Private Sub txtACC_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtACC.ButtonClick
        ' Indents KET by three spaces per level above 1 so the chart reads as a tree, e.g. level 3
        ' gets six spaces; a level outside 1 to 6 yields NULL because the CASE has no ELSE.
        If ModulGlobal.ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET " &
            "WHEN I_LEVEL=2 THEN CONCAT('   ',KET) " &
            "WHEN I_LEVEL=3 THEN CONCAT('      ',KET) " &
            "WHEN I_LEVEL=4 THEN CONCAT('         ',KET) " &
            "WHEN I_LEVEL=5 THEN CONCAT('            ',KET) " &
            "WHEN I_LEVEL=6 THEN CONCAT('               ',KET) " &
            "END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            ' The picked code is kept only if CekAccountJurnal accepts it; otherwise the box keeps
            ' its earlier value.
            If CekAccountJurnal(ModulGlobal.sValues(1)) = True Then
                txtACC.Text = ModulGlobal.sValues(1)
            End If
        End If
    End Sub

    Private Sub txtACC_EditValueChanged(sender As Object, e As EventArgs) Handles txtACC.EditValueChanged
        ' Runs on every change, typed or picked, and shows an empty name when no MPERKIRAAN row
        ' has that code.
        txtNamaACC.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtACC.Text) & "'", "KET", "")
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()

        Dim sCriteria As String

        ' Filter handed to the report so it shows only this user's rows of the shared work table.
        sCriteria = "[UID]='" & Replace(sUserName, "'", "''") & "' "

        ' Clears only this user's earlier rows, so other users' rows in LKAS_GL stay untouched.
        ExecuteSQL("DELETE FROM LKAS_GL WHERE UID='" & SqlText(sUserName) & "'")

        ' One row per detail line; the INNER JOINs drop vouchers without detail lines and lines
        ' whose header or detail account has no MPERKIRAAN row.
        sSQL = "INSERT INTO LKAS_GL(UID,JKAS,NO_FAKTUR,REF,TGL,TIPE_BAYAR,PERKIRAAN,NPERKIRAAN,USER_NAME,ICETAK,RECNUM,PERKIRAAN_B,NPERKIRAAN_B,KET,BAGIAN,NBAGIAN,JUMLAH)" & vbCrLf
        sSQL &= "SELECT '" & SqlText(sUserName) & "',A.JKAS,A.NO_FAKTUR,A.REF,A.TGL,A.TIPE_BAYAR,A.PERKIRAAN,C.KET AS NPERKIRAAN,A.USER_NAME,A.ICETAK," & vbCrLf
        sSQL &= "B.RECNUM,B.PERKIRAAN AS PERKIRAAN_B,D.KET AS NPERKIRAAN_B,B.KET,B.BAGIAN,B.NAMA_BAGIAN,B.JUMLAH" & vbCrLf
        sSQL &= "FROM TKASA A" & vbCrLf
        sSQL &= "INNER JOIN TKASB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL &= "INNER JOIN MPERKIRAAN C ON A.PERKIRAAN=C.KODE" & vbCrLf
        sSQL &= "INNER JOIN MPERKIRAAN D ON B.PERKIRAAN=D.KODE" & vbCrLf
        ' Compares the date part only, with both ends inclusive, so vouchers later on the end day
        ' are still included.
        sSQL &= "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf


        ' Index 0 keeps JKAS 'M', index 1 keeps 'K', and any other index adds no filter, so both
        ' kinds are listed.
        If cboTgl.SelectedIndex = 0 Then
            sSQL &= "AND A.JKAS='M' " & vbCrLf
        ElseIf cboTgl.SelectedIndex = 1 Then
            sSQL &= "AND A.JKAS='K' " & vbCrLf
        End If


        ' Start box only gives an exact match, and both boxes give an inclusive text range where
        ' 'KM10' sorts before 'KM9'. An end box alone, or neither box, adds no voucher filter.
        If txtKode_d.Text <> "" And txtKode_s.Text = "" Then
            sSQL &= "AND A.NO_FAKTUR='" & SqlText(txtKode_d.Text) & "' " & vbCrLf
        ElseIf txtKode_d.Text <> "" And txtKode_s.Text <> "" Then
            sSQL &= "AND A.NO_FAKTUR BETWEEN '" & SqlText(txtKode_d.Text) & "' AND '" & SqlText(txtKode_s.Text) & "' " & vbCrLf
        End If

        ' The account filter applies to the detail line's account, not the header's account.
        If txtACC.Text <> "" Then
            sSQL &= "AND B.PERKIRAAN='" & SqlText(txtACC.Text) & "' " & vbCrLf
        End If

        ExecuteSQL(sSQL)

        ' Report parameter names pair by position with aValue.
        Dim aReport() As String = {"NamaPerusahaan", "RangeTgl"}

        ' The company name is read from MSYSTEM with no condition, and the range is shown as
        ' dd/MM/yyyy.
        Dim aValue() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString(), dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " - " & dtTgl_s.DateTime.ToString("dd/MM/yyyy")}

        ' The layout file is loaded from the Report folder beside the executable, and sCriteria
        ' limits it to the rows just inserted.
        ShowReportRibbon(Application.StartupPath & "\Report\LKasGL.repx", sCriteria, aReport, aValue, "Print Laporan Kas GL", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
End Class
