' Builds a supplier note-deduction balance report by filling the work table LSALDOPOTONGNOTA and
' then opening a report layout over it. When the print button is clicked, createTempTable copies
' the matching TPOTONGNOTA1A notes into the work table, together with any payment detail lines
' that reference them, and computes the remaining balance per note. The click handler then passes
' a balance filter and header texts to the report viewer. The lookup handlers only fill the
' supplier and note range fields that createTempTable reads. They share the module-level sSQL
' string and the sValues array returned by ShowPrompt.
Imports BELREVEX.CELLULAR

Public Class frmLapSaldoPotongNotaSupplier

    ''' <summary>
    ''' Doubles backslashes and single quotes so a typed value can sit inside a single-quoted SQL
    ''' literal; Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub createTempTable()
        ' Empties the work table first so rows from an earlier run do not add to this run's sums.
        ExecuteSQL("DELETE FROM LSALDOPOTONGNOTA")
        sSQL = "INSERT INTO LSALDOPOTONGNOTA(NO_FAKTUR,TGL,REF,RELASI,NRELASI,TOTAL,VOUCHER,TGL_VOUCHER,UNTUK_FAKTUR,BAYAR) " & vbCrLf
        ' IFNULL turns notes without payments into one row with VOUCHER '' and BAYAR 0, so they
        ' still appear and their balance equals TOTAL.
        sSQL &= "SELECT A.NO_FAKTUR,A.TGL,A.REF,A.SUPP,B.NAMA AS NSUPPLIER,A.TOTAL,IFNULL(C.VOUCHER,'') AS VOUCHER,C.TGL,C.UNTUK_FAKTUR,IFNULL(C.BAYAR,0) AS BAYAR " & vbCrLf
        sSQL &= "FROM TPOTONGNOTA1A A " & vbCrLf
        sSQL &= "INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & vbCrLf
        sSQL &= "LEFT JOIN " & vbCrLf
        ' Pairs each payment header with its detail lines; FAKTUR_POT_NOTA is the column that
        ' links a payment line back to a note.
        sSQL &= "(SELECT X.VOUCHER,X.TGL,Y.NO_FAKTUR AS UNTUK_FAKTUR,Y.FAKTUR_POT_NOTA,Y.BAYAR FROM TPEMBAYARANA X INNER JOIN TPEMBAYARANB Y ON X.VOUCHER=Y.VOUCHER) C " & vbCrLf
        sSQL &= "ON A.NO_FAKTUR=C.FAKTUR_POT_NOTA " & vbCrLf
        ' DATE() drops the time part, so both bounds are inclusive whole days.
        sSQL &= "WHERE DATE(A.TGL) BETWEEN '" + dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf

        ' Supplier range: only the first field filled gives an exact match, both empty gives no
        ' filter, and any other case uses BETWEEN, so only the second field filled gives BETWEEN
        ' '' AND that code.
        If txtSupplier_d.Text <> "" And txtSupp_s.Text = "" Then
            sSQL += "AND A.SUPP = '" & SqlText(txtSupplier_d.Text) & "' " + vbCrLf
        ElseIf txtSupplier_d.Text = "" And txtSupp_s.Text = "" Then
        Else
            sSQL += "AND A.SUPP BETWEEN '" & SqlText(txtSupplier_d.Text) & "' AND '" & SqlText(txtSupp_s.Text) & "' " & vbCrLf
        End If

        ' Unlike the supplier range, only the first note number filled means every note from that
        ' number upward, not an exact match.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL += " AND A.NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' " + vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL += " AND A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "' " + vbCrLf
        End If

        ExecuteSQL(sSQL)

        ' Each note can have several rows, one per payment line, so the grouped subquery sums
        ' BAYAR per note and writes the same SISA onto all of its rows; e.g. TOTAL 500 with
        ' payments 200 and 100 gives two rows, each with SISA 200.
        sSQL = "UPDATE LSALDOPOTONGNOTA INNER JOIN (SELECT NO_FAKTUR,TOTAL,SUM(BAYAR) AS BAYAR,TOTAL-SUM(BAYAR) AS SISA FROM LSALDOPOTONGNOTA GROUP BY NO_FAKTUR,TOTAL) A ON LSALDOPOTONGNOTA.NO_FAKTUR=A.NO_FAKTUR SET LSALDOPOTONGNOTA.SISA=A.SISA"
        ExecuteSQL(sSQL)

    End Sub

    ''' <summary>
    ''' The work table must be refilled before the report opens, because the criteria below only
    ''' filter rows that are already in it.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click

        frmProgress2.Show()

        createTempTable()

        Dim CriteriaSisaSaldo As String = ""
        ' Index 0 keeps notes with an outstanding balance, and index 1 keeps fully settled notes
        ' that have at least one voucher. A note with zero total and no payment therefore shows up
        ' only under index 2, which applies no filter.
        Select Case cboSisaSaldo.SelectedIndex
            Case 0
                CriteriaSisaSaldo += "[SISA]>0 "
            Case 1
                CriteriaSisaSaldo += "[SISA]=0 AND [VOUCHER]<>'' "
            Case 2
                CriteriaSisaSaldo += ""
        End Select

        ' The variable names and texts are matched by position: RangeTgl receives the date range
        ' and NamaPerusahaan receives the company name from MSYSTEM.
        Dim HeaderPromptVariabel() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim HeaderPromptTeks() As String = {dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout file is looked up in the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LSaldoPotongNotaSupplier.repx",
                         CriteriaSisaSaldo,
                         HeaderPromptVariabel,
                         HeaderPromptTeks,
                         "Print Laporan Potong Nota Service Supplier",
                         False,
                         True,
                         "",
                         "",
                         Nothing,
                         Nothing,
                         eJTrans.Master,
                         "",
                         False,
                         1.0,
                         eTipeKertas.HalfContinousForm,
                         "",
                         "",
                         Nothing)

    End Sub

    Private Sub frmLapSaldoPotongNotaSupplier_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, and Enter is turned into Tab so that Enter moves focus to the
        ' next field.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapSaldoPotongNotaSupplier_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The default range runs from the first day of the current month to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt's columns are NAMA, KODE, AL1, so sValues(1) is the supplier code, not the name.
    ''' </summary>
    Private Sub txtPelanggan_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupplier_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                      "MSUPPLIER",
                      {"Nama", "Kode", "Alamat"},
                      False, {"NAMA"},
                      {250, 100, 230},
                      {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master, "", "") Then
            txtSupplier_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 opens the same supplier prompt as the edit button.
    ''' </summary>
    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupplier_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                          "MSUPPLIER",
                          {"Nama", "Kode", "Alamat"},
                          False, {"NAMA"},
                          {250, 100, 230},
                          {True, True, True},
                          enumMaster.BUKAN_MASTER,
                          eJTrans.Master, "", "") Then

                txtSupplier_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change, including when the prompt sets the code, so the name label follows the
    ''' typed or picked code.
    ''' </summary>
    Private Sub txtPelanggan_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupplier_d.EditValueChanged
        txtNamaSupplier_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupplier_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                      "MSUPPLIER",
                      {"Nama", "Kode", "Alamat"},
                      False, {"NAMA"},
                      {250, 100, 230},
                      {True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.Master, "", "") Then

            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 repeats the button lookup for the upper supplier bound.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                          "MSUPPLIER",
                          {"Nama", "Kode", "Alamat"},
                          False, {"NAMA"},
                          {250, 100, 230},
                          {True, True, True},
                          enumMaster.BUKAN_MASTER,
                          eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the name shown next to the upper supplier bound.
    ''' </summary>
    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupplier_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' This reassigns the shared sSQL. The first selected column, BUKTI, is the note number,
        ' which is why sValues(0) is used, and the list is sorted newest number first.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA1A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Potong Nota Supplier",
                      sSQL,
                      "TPOTONGNOTA1A",
                      {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"},
                      True,
                      {"BUKTI DESC"},
                      {150, 100, 100, 200, 60, 150, 150},
                      {True, True, True, True, True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.PotongNota1, "", "") Then

            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        ' Same lookup as the lower bound; it fills the upper note number of the range.
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA1A A LEFT JOIN MSUPPLIER B ON A.SUPP=B.KODE "
        If ShowPrompt("Prompt Potong Nota Supplier",
                      sSQL,
                      "TPOTONGNOTA1A",
                      {"No. Faktur", "Ref", "Tanggal", "Supplier", "Cetak", "User", "User Edit"},
                      True,
                      {"BUKTI DESC"},
                      {150, 100, 100, 200, 60, 150, 150},
                      {True, True, True, True, True, True, True},
                      enumMaster.BUKAN_MASTER,
                      eJTrans.PotongNota1, "", "") Then

            txtFaktur_s.Text = sValues(0)
        End If
    End Sub
End Class
