' Builds a customer service-note deduction recap report. The print button empties the
' LREKAPPOTONGNOTA work table, then refills it with one INSERT ... SELECT over
' TPOTONGNOTA2A/TPOTONGNOTA2B. That SELECT is filtered by the date, customer, salesman and invoice
' fields, and carries three user-chosen sort expressions. It then opens the
' LRekapPotongNotaServicePelanggan.repx layout with header values. The remaining handlers fill the
' filter fields through lookup prompts (button click or F1) and show the name that matches each
' typed code.
Imports BELREVEX.CELLULAR
Imports ModuleProject

Public Class frmLapRekapPotongNota2Pelanggan

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal: each backslash is doubled first,
    ''' then each quote, so O'Ne\il becomes O''Ne\\il.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Clearing the work table before the INSERT means the report shows only rows from this run,
    ''' not rows left from an earlier print.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()

        ExecuteSQL("DELETE FROM LREKAPPOTONGNOTA")

        ' Each sort group is an If/ElseIf chain, so the first checked box in the group wins. With
        ' none checked, the constant literal stays, and every row gets the same value in that sort
        ' column.
        Dim sSort1 As String = "''"
        If CheckEdit0.Checked Then
            sSort1 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit1.Checked Then
            sSort1 = "MSALESMAN.NAMA"
        ElseIf CheckEdit2.Checked Then
            ' This choice sorts by invoice number, then by date and reference, joined with three
            ' spaces into one text value.
            sSort1 = "CONCAT(A.NO_FAKTUR,'   ',DATE_FORMAT(A.TGL,'%d/%m/%Y'),'   ',A.REF)"
        ElseIf CheckEdit3.Checked Then
            sSort1 = "A.REF"
        ElseIf CheckEdit4.Checked Then
            ' Sorting on the dd/mm/yyyy text orders by day first, so 02/03/2024 sorts before
            ' 15/01/2024.
            sSort1 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
        ElseIf CheckEdit5.Checked Then
            sSort1 = "B.NAMA"
        End If

        Dim sSort2 As String = "''"
        If CheckEdit6.Checked Then
            sSort2 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit7.Checked Then
            sSort2 = "MSALESMAN.NAMA"
        ElseIf CheckEdit8.Checked Then
            sSort2 = "CONCAT(A.NO_FAKTUR,'   ',DATE_FORMAT(A.TGL,'%d/%m/%Y'),'   ',A.REF)"
        ElseIf CheckEdit9.Checked Then
            sSort2 = "A.REF"
        ElseIf CheckEdit10.Checked Then
            sSort2 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
        ElseIf CheckEdit11.Checked Then
            sSort2 = "B.NAMA"
        End If

        Dim sSort3 As String = "''"
        If CheckEdit12.Checked Then
            sSort3 = "MPELANGGAN.NAMA"
        ElseIf CheckEdit13.Checked Then
            sSort3 = "MSALESMAN.NAMA"
        ElseIf CheckEdit14.Checked Then
            sSort3 = "CONCAT(A.NO_FAKTUR,'   ',DATE_FORMAT(A.TGL,'%d/%m/%Y'),'   ',A.REF)"
        ElseIf CheckEdit15.Checked Then
            sSort3 = "A.REF"
        ElseIf CheckEdit16.Checked Then
            sSort3 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"
        ElseIf CheckEdit17.Checked Then
            sSort3 = "B.NAMA"
        End If

        ' The SELECT column order must match this column list, since INSERT ... SELECT maps
        ' columns by position.
        sSQL = "INSERT INTO LREKAPPOTONGNOTA(SORT1,SORT2,SORT3,SN,TGL_RETUR,REF_RETUR,KLP,KODE,NAMA,KERUSAKAN,NILAI_RETUR) " & vbCrLf
        sSQL = sSQL & "SELECT " & sSort1 & " AS SORT1," & sSort2 & " AS SORT2," & sSort3 & " AS SORT3,B.SN,B.TGL_RETUR,B.REF_RETUR,B.KLP,B.KODE,B.NAMA,B.KERUSAKAN,B.NILAI_RETUR FROM TPOTONGNOTA2A A INNER JOIN TPOTONGNOTA2B B ON A.NO_FAKTUR=B.NO_FAKTUR " & vbCrLf
        sSQL = sSQL & "INNER JOIN MPELANGGAN ON A.PELANGGAN=MPELANGGAN.KODE " & vbCrLf
        sSQL = sSQL & "INNER JOIN MSALESMAN ON A.SALESMAN=MSALESMAN.KODE " & vbCrLf
        ' DATE() drops the time part, so transactions made any time on the end date are included.
        ' The yyyy/MM/dd text is the form the database compares against the date.
        sSQL = sSQL & "WHERE DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "'"
        ' Customer filter: only the start code gives an exact match, and both empty gives no
        ' filter. Any other case is a range, including the case where only the end code is filled,
        ' which leaves an empty lower bound.
        If txtPelanggan.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL = sSQL & "AND A.PELANGGAN='" & SqlText(txtPelanggan.Text) & "' "
        ElseIf (txtPelanggan.Text = "" And txtPelanggan_s.Text = "") Then
        Else
            sSQL = sSQL & "AND A.PELANGGAN>='" & SqlText(txtPelanggan.Text) & "' AND A.PELANGGAN<='" & SqlText(txtPelanggan_s.Text) & "' "
        End If
        If txtSalesman.Text <> "" Then
            sSQL = sSQL & "AND A.SALESMAN='" & SqlText(txtSalesman.Text) & "' "
        End If
        ' Invoice filter: only a start number gives a lower bound with no upper limit. Both filled
        ' gives an inclusive range, compared as text.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL & " AND A.NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' "
        ElseIf (txtFaktur_d.Text = "" And txtFaktur_s.Text = "") Then
        Else
            sSQL = sSQL & " AND A.NO_FAKTUR>='" & SqlText(txtFaktur_d.Text) & "' AND A.NO_FAKTUR<='" & SqlText(txtFaktur_s.Text) & "' "
        End If

        ' The report reads from LREKAPPOTONGNOTA, so this INSERT must finish before the report is
        ' shown.
        ExecuteSQL(sSQL)

        Dim RangeTgl As String = dtTgl_d.DateTime.ToString("dd/MM/yyyy") & " s.d " & dtTgl_s.DateTime.ToString("dd/MM/yyyy")
        ' ReportHead and ReportHeadValue are paired by index: parameter RangeTgl gets the date
        ' range text, and NamaPerusahaan gets the company name from MSYSTEM.
        Dim ReportHead(1) As String
        ReportHead(0) = "RangeTgl"
        ReportHead(1) = "NamaPerusahaan"

        Dim ReportHeadValue(1) As String
        ReportHeadValue(0) = RangeTgl
        ReportHeadValue(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN").ToString()

        ' The layout is loaded from a Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapPotongNotaServicePelanggan.repx",
             "",
             ReportHead, ReportHeadValue, "Print Laporan Rekap Potong Nota Service Pelanggan",
             False, True, "")
    End Sub

    Private Sub frmLapRekapPotongNota2Pelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form. Enter is turned into Tab, so focus moves to the next field. In
        ' WinForms, form-level key handling depends on the form's KeyPreview being on.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmLapRekapPotongNota2Pelanggan_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        ' The prompt query lists NAMA, KODE, AL1 in that order, so sValues(1) is the customer
        ' code.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN",
            "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
            New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' This is the same lookup as the button click, opened with F1 for keyboard use.
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN",
                "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        ' Each change to the code re-reads the matching name. A code with no match shows whatever
        ' the lookup returns for no row, converted with ToString.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "NAMA").ToString()
    End Sub

    ''' <summary>
    ''' This is the range-end customer field. Its lookup query and column index match the start
    ''' field.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN",
            "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
            New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN",
                "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230},
                New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the name for the range-end customer code, the same way as the start field.
    ''' </summary>
    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA").ToString()
    End Sub

    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' Only active salesmen (AKTIF=1) are offered. sValues(1) is KODE, the second column of the
        ' query.
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1",
            "MSALESMAN", New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, New Integer() {250, 100},
            New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master) Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        ' The name lookup also requires AKTIF=1, so an inactive salesman's code shows no name
        ' here. The report filter, however, still uses that code.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "' AND AKTIF=1", "NAMA").ToString()
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1",
                "MSALESMAN", New String() {"Nama", "Kode"}, False, New String() {"NAMA"}, New Integer() {250, 100},
                New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master) Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sSQL is overwritten here with the prompt query. This does not affect the report, because the
    ''' report SQL is rebuilt on every print.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        ' The prompt is sorted newest invoice first (BUKTI DESC), and the returned sValues(0) is
        ' BUKTI, the invoice number.
        If ShowPrompt("Prompt Potong Nota Pelanggan", sSQL,
            "TPOTONGNOTA2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60, 150, 150},
            New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.PotongNota2) Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Fills the invoice range end with the same prompt as the start field.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,IFNULL(B.NAMA,'') AS NAMA,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TPOTONGNOTA2A A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE "
        If ShowPrompt("Prompt Potong Nota Pelanggan", sSQL,
            "TPOTONGNOTA2A", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Cetak", "User", "User Edit"}, True, New String() {"BUKTI DESC"}, New Integer() {150, 100, 100, 200, 60, 150, 150},
            New Boolean() {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.PotongNota2) Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Focus returns to the customer code each time the form is activated, including when it comes
    ''' back from a prompt or the report window.
    ''' </summary>
    Private Sub frmLapRekapPotongNota2Pelanggan_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        txtPelanggan.Focus()
    End Sub

End Class
