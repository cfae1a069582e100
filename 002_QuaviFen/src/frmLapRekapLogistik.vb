' Builds a logistics recap report for the current user from a date range and optional sender,
' invoice and item filters. The report button first deletes this user's rows from the staging
' table LLOGISTIK. It then fills that table in one INSERT … SELECT that joins TLOGISTIKA headers
' with TLOGISTIKB detail rows and opens a report layout filtered to the same UID. Each lookup box
' opens a ShowPrompt picker on button click or F1 and copies one column of sValues into the box.
' The EditValueChanged handlers then fill the matching name labels through GetFieldValue. The
' Enter key moves focus along a fixed chain of boxes, and Enter in the item code box runs the
' report.
Imports BELREVEX
Imports MySql.Data.MySqlClient

Public Class frmLapRekapLogistik

    ''' <summary>
    ''' Returns Nothing unchanged and otherwise escapes the text with MySqlHelper.EscapeString so it
    ''' can sit inside a single-quoted SQL literal. It does not add the quotes, so every caller must
    ''' wrap the result in quotes itself.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' The steps must run in this order: delete this user's staging rows, insert the filtered rows,
    ''' then open the report filtered on UID. Skipping the delete would make each run pile its rows
    ''' on top of the previous one.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        'buat table sementara
        frmProgress2.Show()
        ' Only rows tagged with this user's name are removed, so other users filling the same
        ' staging table at the same time keep their rows.
        ExecuteSQL("DELETE FROM LLOGISTIK WHERE UID='" & SqlText(sUserName) & "'")
        ' Each of the four checkbox groups picks the SQL expression stored in one of SORT1 to
        ' SORT4. If no box in a group is checked, the literal '' is used, so every row gets the
        ' same empty key. Within a group the first checked box in If order wins. For example, with
        ' CheckEdit0 and CheckEdit2 both checked, SORT1 gets A.NPENGIRIM. The date choice produces
        ' dd/mm/yyyy text, so any ordering on that column compares the day digits first.
        Dim sSORT As String = "''"
        If CheckEdit0.Checked = True Then
            sSORT = "A.NPENGIRIM"

        ElseIf CheckEdit1.Checked = True Then
            sSORT = "A.NO_FAKTUR"

        ElseIf CheckEdit2.Checked = True Then
            sSORT = "A.REF"

        ElseIf CheckEdit3.Checked = True Then
            sSORT = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"

        ElseIf CheckEdit4.Checked = True Then
            sSORT = "CONCAT(B.NAMA,' ',B.KET_NAMA)"

        End If

        ' Same selection rules as the first group, but this group feeds the SORT2 column.
        Dim sSORT1 As String = "''"
        If CheckEdit9.Checked = True Then
            sSORT1 = "A.NPENGIRIM"

        ElseIf CheckEdit12.Checked = True Then
            sSORT1 = "A.NO_FAKTUR"

        ElseIf CheckEdit13.Checked = True Then
            sSORT1 = "A.REF"

        ElseIf CheckEdit14.Checked = True Then
            sSORT1 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"

        ElseIf CheckEdit15.Checked = True Then
            sSORT1 = "CONCAT(B.NAMA,' ',B.KET_NAMA)"

        End If

        ' Same selection rules, feeding the SORT3 column.
        Dim sSORT2 As String = "''"
        If CheckEdit18.Checked = True Then
            sSORT2 = "A.NPENGIRIM"

        ElseIf CheckEdit21.Checked = True Then
            sSORT2 = "A.NO_FAKTUR"

        ElseIf CheckEdit22.Checked = True Then
            sSORT2 = "A.REF"

        ElseIf CheckEdit23.Checked = True Then
            sSORT2 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"

        ElseIf CheckEdit24.Checked = True Then
            sSORT2 = "CONCAT(B.NAMA,' ',B.KET_NAMA)"

        End If

        ' Same selection rules, feeding the SORT4 column.
        Dim sSORT3 As String = "''"
        If CheckEdit27.Checked = True Then
            sSORT3 = "A.NPENGIRIM"

        ElseIf CheckEdit30.Checked = True Then
            sSORT3 = "A.NO_FAKTUR"

        ElseIf CheckEdit31.Checked = True Then
            sSORT3 = "A.REF"

        ElseIf CheckEdit32.Checked = True Then
            sSORT3 = "DATE_FORMAT(A.TGL,'%d/%m/%Y')"

        ElseIf CheckEdit33.Checked = True Then
            sSORT3 = "CONCAT(B.NAMA,' ',B.KET_NAMA)"

        End If

        ' The sort expressions are spliced in unquoted, so they are evaluated per row as SQL.
        ' Because of the INNER JOIN, an invoice with no TLOGISTIKB rows adds nothing, and an
        ' invoice with three detail lines adds three rows. DATE(A.TGL) drops the time part, and
        ' BETWEEN includes both ends, so the whole last day is counted.
        sSQL = "INSERT INTO LLOGISTIK(UID,SORT1,SORT2,SORT3,SORT4,NO_FAKTUR,REF,TGL,PENGIRIM,NPENGIRIM,AL_PENGIRIM,PENERIMA,NPENERIMA,AL_PENERIMA,KET,FORKLIFT,PACKING,ANGKUTAN,ADM,NETTO," & _
        "ICETAK,KLP,KODE,TRACKING,NAMA,KET_NAMA,AWB_SMU,AWB_NO,FLIGHT,TGL_BERANGKAT,TUJUAN,NTUJUAN,COLLI,KG,VOL,TARIF,JUMLAH,RECNUM)" & vbCrLf & _
               "SELECT '" & SqlText(sUserName) & "' AS UID," & sSORT & " AS SORT1," & sSORT1 & " AS SORT2," & sSORT2 & " AS SORT3," & sSORT3 & " AS SORT4,A.NO_FAKTUR,A.REF,A.TGL,A.PENGIRIM,A.NPENGIRIM,A.AL_PENGIRIM,A.PENERIMA,A.NPENERIMA,A.AL_PENERIMA,A.KET,A.FORKLIFT,A.PACKING,A.ANGKUTAN,A.ADM,A.NETTO," & _
               "A.ICETAK,B.KLP,B.KODE,B.TRACKING,B.NAMA,B.KET_NAMA,B.AWB_SMU,B.AWB_NO,B.FLIGHT,B.TGL_BERANGKAT,B.TUJUAN,B.NTUJUAN,B.COLLI,B.KG,B.VOL,B.TARIF,B.JUMLAH,B.RECNUM FROM TLOGISTIKA A INNER JOIN TLOGISTIKB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf & _
               "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        ' With only the "from" box filled, this is an exact match. With both boxes empty, no
        ' filter is added. Every other case becomes a BETWEEN. That includes only the "to" box
        ' filled: with "to" = C010 the condition is BETWEEN '' AND 'C010', which matches every
        ' sender code that sorts at or below C010.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL = sSQL & "AND A.PENGIRIM='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then
        Else
            sSQL = sSQL & "AND (A.PENGIRIM BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "') " & vbCrLf
        End If
        ' Invoice number filter, using the same three cases as the sender filter above.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL & "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sSQL = sSQL & "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "') " & vbCrLf
        End If

        ' When an item code is given, the filter uses the group box together with the code, taking
        ' the group text exactly as it stands. When only a group is given, the filter widens to
        ' every group whose INISIAL starts with the chosen group's INISIAL. For example, if the
        ' chosen group's INISIAL is AB, the groups with AB and ABX are both included. If no group
        ' matches, no group filter is added at all.
        If txtKodeBarang.Text <> "" Then
            sSQL = sSQL & " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                ' Reads the chosen group's INISIAL, which becomes the prefix for the LIKE search
                ' on the next lines.
                Dim inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL").ToString()
                Dim ds As New DataSet()
                ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(inisial) & "%'")
                If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL = sSQL & " AND B.KLP IN ( "
                    ' Appends each matching group code in quotes, with a comma after every code
                    ' except the last. Two rows K1 and K2 give IN ( 'K1','K2').
                    For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & ds.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL = sSQL & ","
                    Next
                    sSQL = sSQL & ")" & vbCrLf
                End If
            End If
        End If

        ' Runs the whole INSERT … SELECT in one statement. The staging table is complete before
        ' the report opens.
        ExecuteSQL(sSQL)

        ' This filter is an expression for the report, not a MySQL statement, so the user name is
        ' escaped by doubling its apostrophes instead of through SqlText.
        Dim sFilter As String = "[UID]='" & Replace(sUserName, "'", "''") & "' "
        ' Parameter names and values pair up by position: RangeTgl takes the dd/MM/yyyy date range
        ' text and NamaPerusahaan takes the company name read from MSYSTEM.
        Dim stnama() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim stnilai() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN").ToString}
        ' The layout file is loaded from the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LRekapLogistik.repx", _
                              sFilter, stnama, stnilai, "Print Laporan Rekap Logistik", False, _
                              True, "", "", , , _
                              ModuleProject.eJTrans.Master)
    End Sub

    ''' <summary>
    ''' Escape closes the form, the same as SimpleButton2.
    ''' </summary>
    Private Sub frmLapRekapLogistik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reuses the main form's toolbar image list for both buttons. The date range defaults to the
    ''' first day of the current month through now.
    ''' </summary>
    Private Sub frmLapRekapLogistik_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        Me.dtTgl_d.DateTime = DateSerial((Now.Year), (Now.Month), 1)
        Me.dtTgl_s.DateTime = Now
        txtPelanggan_d.Focus()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The picker's columns are NAMA, KODE and AL1, so sValues(1) is the customer code. Setting the
    ''' box's text fires EditValueChanged, which fills the name label.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pengirim", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
           New String() {"Nama", "Kode", "Alamat"}, False, _
           New String() {"NAMA"}, _
           New Integer() {250, 100, 230}, _
           New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the "to" customer box. F1 opens the same picker as the box's button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pengirim", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
             New String() {"Nama", "Kode", "Alamat"}, False, _
             New String() {"NAMA"}, _
             New Integer() {250, 100, 230}, _
             New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same picker as the "from" customer box, writing the chosen code into the "to" box.
    ''' </summary>
    Private Sub txtPelanggan_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pengirim", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
           New String() {"Nama", "Kode", "Alamat"}, False, _
           New String() {"NAMA"}, _
           New Integer() {250, 100, 230}, _
           New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the "from" invoice box. F1 opens the picker.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pengirim", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
         New String() {"Nama", "Kode", "Alamat"}, False, _
         New String() {"NAMA"}, _
         New Integer() {250, 100, 230}, _
         New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) = True Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the customer name for the typed code. The lookup runs on every edit, including partial
    ''' typing.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA").ToString()
    End Sub

    Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA").ToString()
    End Sub

    ''' <summary>
    ''' The picker query is stored in the shared sSQL variable, which the report button later
    ''' overwrites. When bONLINE is set, only invoices dated within the last three months are
    ''' listed. sValues(0) is the BUKTI alias, which is NO_FAKTUR, and the list is ordered by it
    ''' descending.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NPENGIRIM,A.NPENERIMA,A.NETTO," & _
        "A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TLOGISTIKA A "
        If bONLINE = True Then sSQL = sSQL & "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "

        If ShowPrompt("Prompt Logistik", sSQL, "TLOGISTIKA", New String() {"No. Faktur", "Ref", "Tanggal", "Pengirim", "Penerima", "Netto", "Cetak", "User", "User Edit"}, True, _
                      New String() {"BUKTI DESC"}, _
                      New Integer() {120, 120, 100, 200, 200, 100, 60, 100, 100}, _
                      New Boolean() {True, True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Logistik) Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the "to" invoice box. F1 repeats the button's picker with the same query
    ''' and three-month limit.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NPENGIRIM,A.NPENERIMA,A.NETTO," & _
            "A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TLOGISTIKA A "
            If bONLINE = True Then sSQL = sSQL & "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "

            If ShowPrompt("Prompt Logistik", sSQL, "TLOGISTIKA", New String() {"No. Faktur", "Ref", "Tanggal", "Pengirim", "Penerima", "Netto", "Cetak", "User", "User Edit"}, True, _
                          New String() {"BUKTI DESC"}, _
                          New Integer() {120, 120, 100, 200, 200, 100, 60, 100, 100}, _
                          New Boolean() {True, True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Logistik) Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same invoice picker, writing the chosen number into the "to" box.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NPENGIRIM,A.NPENERIMA,A.NETTO," & _
        "A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TLOGISTIKA A "
        If bONLINE = True Then sSQL = sSQL & "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "

        If ShowPrompt("Prompt Logistik", sSQL, "TLOGISTIKA", New String() {"No. Faktur", "Ref", "Tanggal", "Pengirim", "Penerima", "Netto", "Cetak", "User", "User Edit"}, True, _
                      New String() {"BUKTI DESC"}, _
                      New Integer() {120, 120, 100, 200, 200, 100, 60, 100, 100}, _
                      New Boolean() {True, True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Logistik) Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the start date. F1 opens the invoice picker.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NPENGIRIM,A.NPENERIMA,A.NETTO," & _
            "A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TLOGISTIKA A "
            If bONLINE = True Then sSQL = sSQL & "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
            If ShowPrompt("Prompt Logistik", sSQL, "TLOGISTIKA", New String() {"No. Faktur", "Ref", "Tanggal", "Pengirim", "Penerima", "Netto", "Cetak", "User", "User Edit"}, True, _
                          New String() {"BUKTI DESC"}, _
                          New Integer() {120, 120, 100, 200, 200, 100, 60, 100, 100}, _
                          New Boolean() {True, True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Logistik) Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the end date to the item group box, continuing the focus chain.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The picker's columns are KODE, INISIAL and NAMA, so sValues(0) is the group code.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                      New String() {"KODE"}, _
                      New Integer() {100, 100, 300}, _
                      New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                     New String() {"KODE"}, _
                     New Integer() {100, 100, 300}, _
                     New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the group name for the typed group code.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA").ToString()
    End Sub

    ''' <summary>
    ''' The picker's columns are NAMA, PN, KLP and KODE. The group is set before the code so that
    ''' the code box's EditValueChanged lookup reads the new group, not the old one. The name is
    ''' then assigned directly from sValues(0).
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
           New String() {"Nama", "PN", "Kelompok", "Kode"}, _
           False, _
           New String() {"NAMA"}, _
           New Integer() {230, 150, 100, 120}, _
           New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter here is the end of the focus chain and runs the report through the report button's
    ''' click handler.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
           New String() {"Nama", "PN", "Kelompok", "Kode"}, _
           False, _
           New String() {"NAMA"}, _
           New Integer() {230, 150, 100, 120}, _
           New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master) Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Item names are looked up by group and code together, so a code typed under the wrong group
    ''' finds no name.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA")
    End Sub
End Class
