' Builds a service work report. Clicking the show button first empties the lkerjaservice table. It
' then refills it with service job headers joined to their part lines, filtered by the form's date
' range, technician, job number range and item status. Finally it opens a report layout file with
' a period label and the company name. The fill must succeed before the report opens; if it fails,
' the report is skipped. The lookup handlers fill the technician and job number boxes from the row
' picked in a prompt, read back through sValues.
Imports BELREVEX
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient
Public Class frmLapKerjaTeknisi
    ''' <summary>
    ''' Returns True only after both the delete and the insert have run; any exception in either one
    ''' ends in the Catch.
    ''' </summary>
    Private Function createTempTable() As Boolean
        Try

            ' Every row of lkerjaservice is removed, not just rows matching the new filters, so
            ' output from an earlier run never mixes in.
            CELLULAR.ExecuteSQL("DELETE FROM lkerjaservice")

            ' sBy is the expression stored in SORT1. If cboRekap has no selection (-1) or an index
            ' above 4, it keeps the raw technician code.
            Dim sBy As String = "A.TEKNISI"
            Select Case cboRekap.SelectedIndex
                Case 0
                    ' Index 0 stores the employee name looked up in MKARYAWAN instead of the
                    ' technician code.
                    sBy = "(SELECT NAMA FROM MKARYAWAN WHERE KODE=A.TEKNISI)"
                Case 1
                    ' Index 1 stores the date as day-first text, so SORT1 orders by day number
                    ' before month or year.
                    sBy = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
                Case 2
                    sBy = "A.NAMA"
                Case 3
                    sBy = "A.KERUSAKAN1"
                Case 4
                    sBy = "A.NO_KERJA"
            End Select

            ' The statement is built in the shared CELLULAR.sSQL. The INSERT column list and the
            ' SELECT list must stay aligned one for one, or values land in the wrong columns.
            CELLULAR.sSQL = "INSERT INTO lkerjaservice(SORT1,NO_KERJA,TGL,SN,KLP,KODE,NAMA,KERUSAKAN1,KERUSAKAN2,KERUSAKAN3,TEKNISI,REIMBUSMENT,STATUS_BARANG," & vbCrLf
            CELLULAR.sSQL += "STATUS_KET,BAUT,NO_DPP,KET,KLP_SP,KODE_SP,NAMA_SP,TEKS,GD,QTY,SATUAN,HARGA,TOTAL)" & vbCrLf
            CELLULAR.sSQL += "SELECT " & sBy & " AS SORT1,A.NO_KERJA,A.TGL,A.SN,A.KLP,A.KODE,A.NAMA,A.KERUSAKAN1,A.KERUSAKAN2,A.KERUSAKAN3,A.TEKNISI,A.REIMBUSMENT,A.STATUS_BARANG," & vbCrLf
            ' The LEFT JOIN keeps jobs that have no part lines, and IFNULL turns their missing B
            ' columns into '' or 0. A job with three part lines yields three rows, each repeating
            ' the header fields.
            CELLULAR.sSQL += "A.STATUS_KET,A.BAUT,A.NO_DPP,A.KET,IFNULL(B.KLP,'') AS KLP,IFNULL(B.KODE,'') AS KODE,IFNULL(B.NAMA,'') AS NAMA,IFNULL(B.TEKS,'') AS TEKS,IFNULL(B.GD,'') AS GD,IFNULL(B.QTY,0) AS QTY,IFNULL(B.SATUAN,'') AS SATUAN,IFNULL(B.HARGA,0) AS HARGA,IFNULL(B.TOTAL,0) AS TOTAL FROM TKERJASERVICEA A" & vbCrLf
            CELLULAR.sSQL += "LEFT JOIN TKERJASERVICEB B ON A.NO_KERJA=B.NO_KERJA" & vbCrLf
            ' DATE() drops the time, so jobs at any hour of the end date are included; both ends
            ' are inclusive.
            CELLULAR.sSQL += "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf

            ' An empty technician box means all technicians. Typed text is escaped before it is
            ' placed inside quotes.
            If txtTeknisi.Text <> "" Then
                CELLULAR.sSQL += "AND A.TEKNISI='" & MySqlHelper.EscapeString(txtTeknisi.Text) & "' " & vbCrLf
            End If

            ' Start number only gives an exact match, and both numbers give an inclusive text
            ' range. An end number with no start number adds no job filter at all.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                CELLULAR.sSQL += "AND A.NO_KERJA='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                CELLULAR.sSQL += "AND A.NO_KERJA BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "' " & vbCrLf
            End If

            ' Index 0 or no selection leaves status unfiltered; indexes 1, 2 and 3 map to stored
            ' values '0', '1' and '2'.
            Select Case cboStatusKerja.SelectedIndex
                Case 1
                    CELLULAR.sSQL += "AND A.STATUS_BARANG='0' " & vbCrLf
                Case 2
                    CELLULAR.sSQL += "AND A.STATUS_BARANG='1' " & vbCrLf
                Case 3
                    CELLULAR.sSQL += "AND A.STATUS_BARANG='2' " & vbCrLf
            End Select
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            Return True

        Catch ex As Exception
            ' On failure only the message is shown. The caller then skips the preview.
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Shows the progress form, fills the work table, then hands the report file and its parameters
    ''' to ShowReportRibbon; sSort stays empty.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sSort As String = ""

        frmProgress2.Show()
        ' On failure the progress form is closed here and nothing further runs.
        If Not createTempTable() Then
            frmProgress2.Close()
            Exit Sub
        End If

        ' sFields and sValues pair up by position. RangeTgl receives "start s.d end", with both
        ' dates as dd/MM/yyyy. NamaPerusahaan is read from MSYSTEM with an empty condition. This
        ' local sValues hides the one the lookup handlers read.
        Dim sFields = {"RangeTgl", "NamaPerusahaan"}
        Dim sValues = {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}

        ' The seventh argument is True only when cboSparePart is at index 0; CBool(IIf(...))
        ' reduces to that comparison.
        Call ShowReportRibbon(Application.StartupPath & "\Report\LKerjaTeknisi.repx", sSort, sFields, sValues, "Print Laporan Pengerjaan Service", False, CBool(IIf(cboSparePart.SelectedIndex = 0, True, False)), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form. Enter is turned into Tab, so pressing it moves focus to the next
    ''' control.
    ''' </summary>
    Private Sub frmLapKerjaTeknisi_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' The period defaults to the first day of the current month through the current moment.
    ''' </summary>
    Private Sub frmLapKerjaTeknisi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5 'Show Report
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7 'Keluar

        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' sValues(1) is KODE, the second column of the prompt query, so the box receives the code, not
    ''' the displayed name.
    ''' </summary>
    Private Sub txtTeknisi_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTeknisi.ButtonClick
        If ShowPrompt("Prompt Teknisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN",
                      {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtTeknisi.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same technician prompt as the edit button.
    ''' </summary>
    Private Sub txtTeknisi_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTeknisi.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Teknisi", "SELECT NAMA,KODE,AL1 FROM MKARYAWAN", "MKARYAWAN",
                      {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True},
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtTeknisi.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The name lookup runs on every change, so partly typed codes are looked up too and usually
    ''' return no name.
    ''' </summary>
    Private Sub txtTeknisi_EditValueChanged(sender As Object, e As EventArgs) Handles txtTeknisi.EditValueChanged
        txtNamaTeknisi.Text = CELLULAR.GetFieldValue("MKARYAWAN", "KODE='" & MySqlHelper.EscapeString(txtTeknisi.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The prompt lists one row per job with its part totals summed, sorted by BUKTI
        ' descending. sValues(0) is BUKTI, the job number.
        CELLULAR.sSQL = "SELECT A.NO_KERJA AS BUKTI,A.NO_DPP,A.TGL,IFNULL(SUM(B.TOTAL),0) AS TOTAL,A.KET,A.ICETAK "
        CELLULAR.sSQL += "FROM TKERJASERVICEA A LEFT JOIN TKERJASERVICEB B ON A.NO_KERJA=B.NO_KERJA "
        CELLULAR.sSQL += "GROUP BY A.NO_KERJA,A.NO_DPP,A.TGL,A.KET,A.ICETAK "

        If ModulGlobal.ShowPrompt("Prompt Service", CELLULAR.sSQL, "TKERJASERVICEA",
                                      {"No Kerja", " ", "Tanggal", "Total", "Keterangan", "Cetak"}, True,
                                      {"BUKTI DESC"}, {150, 100, 100, 100, 200, 60}, {True, False, True, True, True, True},
                                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' F1 runs the same query and prompt as the start box's button.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            CELLULAR.sSQL = "SELECT A.NO_KERJA AS BUKTI,A.NO_DPP,A.TGL,IFNULL(SUM(B.TOTAL),0) AS TOTAL,A.KET,A.ICETAK "
            CELLULAR.sSQL += "FROM TKERJASERVICEA A LEFT JOIN TKERJASERVICEB B ON A.NO_KERJA=B.NO_KERJA "
            CELLULAR.sSQL += "GROUP BY A.NO_KERJA,A.NO_DPP,A.TGL,A.KET,A.ICETAK "

            If ModulGlobal.ShowPrompt("Prompt Service", CELLULAR.sSQL, "TKERJASERVICEA",
                                          {"No Kerja", " ", "Tanggal", "Total", "Keterangan", "Cetak"}, True,
                                          {"BUKTI DESC"}, {150, 100, 100, 100, 200, 60}, {True, False, True, True, True, True},
                                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same prompt as the start box, but the pick fills the end of the job number range.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        CELLULAR.sSQL = "SELECT A.NO_KERJA AS BUKTI,A.NO_DPP,A.TGL,IFNULL(SUM(B.TOTAL),0) AS TOTAL,A.KET,A.ICETAK "
        CELLULAR.sSQL += "FROM TKERJASERVICEA A LEFT JOIN TKERJASERVICEB B ON A.NO_KERJA=B.NO_KERJA "
        CELLULAR.sSQL += "GROUP BY A.NO_KERJA,A.NO_DPP,A.TGL,A.KET,A.ICETAK "

        If ModulGlobal.ShowPrompt("Prompt Service", CELLULAR.sSQL, "TKERJASERVICEA",
                                      {"No Kerja", " ", "Tanggal", "Total", "Keterangan", "Cetak"}, True,
                                      {"BUKTI DESC"}, {150, 100, 100, 100, 200, 60}, {True, False, True, True, True, True},
                                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' F1 variant for the end of the range, identical to the button handler.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            CELLULAR.sSQL = "SELECT A.NO_KERJA AS BUKTI,A.NO_DPP,A.TGL,IFNULL(SUM(B.TOTAL),0) AS TOTAL,A.KET,A.ICETAK "
            CELLULAR.sSQL += "FROM TKERJASERVICEA A LEFT JOIN TKERJASERVICEB B ON A.NO_KERJA=B.NO_KERJA "
            CELLULAR.sSQL += "GROUP BY A.NO_KERJA,A.NO_DPP,A.TGL,A.KET,A.ICETAK "

            If ModulGlobal.ShowPrompt("Prompt Service", CELLULAR.sSQL, "TKERJASERVICEA",
                                          {"No Kerja", " ", "Tanggal", "Total", "Keterangan", "Cetak"}, True,
                                          {"BUKTI DESC"}, {150, 100, 100, 100, 200, 60}, {True, False, True, True, True, True},
                                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub
End Class
