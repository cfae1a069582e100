' Builds the logistics report for the current user. The Enter key moves focus from field to field,
' and F1 or an editor button opens a lookup prompt that fills the code boxes from the shared
' sValues. SimpleButton1_Click clears this user's rows in LLOGISTIK and refills them by joining
' header table TLOGISTIKA with detail table TLOGISTIKB under the chosen filters. It then opens
' LLogistik.repx restricted to the same UID. The invoice prompts and the report build both write
' to the shared sSQL string, and the report build assigns it afresh before appending to it.
Imports BELREVEX.CELLULAR

Public Class frmLapLogistik
    ''' <summary>
    ''' The delete has to run before the insert so that repeated runs by the same user do not pile
    ''' up duplicate rows. Because both statements are keyed by UID, staging rows that belong to
    ''' other users are left alone.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        ExecuteSQL("DELETE FROM LLOGISTIK WHERE UID='" & SqlText(sUserName) & "'")
        ' The INSERT column list and the SELECT list below are matched by position, so any column
        ' added or moved must change in both. SORT1 to SORT4 are always staged as empty strings.
        sSQL = "INSERT INTO LLOGISTIK(UID,SORT1,SORT2,SORT3,SORT4,NO_FAKTUR,REF,TGL,PENGIRIM,NPENGIRIM,AL_PENGIRIM,PENERIMA,NPENERIMA,AL_PENERIMA,KET,FORKLIFT,PACKING,ANGKUTAN,ADM,NETTO,ICETAK,KLP,KODE,TRACKING,NAMA,KET_NAMA,AWB_SMU,AWB_NO,FLIGHT,TGL_BERANGKAT,TUJUAN,NTUJUAN,COLLI,KG,VOL,TARIF,JUMLAH,RECNUM)" & vbCrLf
        sSQL += "SELECT '" & SqlText(sUserName) & "' AS UID,'' AS SORT1,'' AS SORT2,'' AS SORT3,'' AS SORT4,A.NO_FAKTUR,A.REF,A.TGL,A.PENGIRIM,A.NPENGIRIM,A.AL_PENGIRIM,A.PENERIMA,A.NPENERIMA,A.AL_PENERIMA,A.KET,A.FORKLIFT,A.PACKING,A.ANGKUTAN,A.ADM,A.NETTO,A.ICETAK,B.KLP,B.KODE,B.TRACKING,B.NAMA,B.KET_NAMA,B.AWB_SMU,B.AWB_NO,B.FLIGHT,B.TGL_BERANGKAT,B.TUJUAN,B.NTUJUAN,B.COLLI,B.KG,B.VOL,B.TARIF,B.JUMLAH,B.RECNUM FROM TLOGISTIKA A INNER JOIN TLOGISTIKB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        ' DATE() drops the time part and BETWEEN includes both ends, so a transaction made late on
        ' the end date still counts. If the start date is later than the end date, no rows are
        ' selected.
        sSQL += "WHERE DATE(A.TGL) BETWEEN '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(dtTgl_s.DateTime, "yyyy/MM/dd") & "' " & vbCrLf
        ' Covers three cases: only the "from" code gives an exact match, both empty adds no sender
        ' filter, and anything else uses an inclusive BETWEEN. If only the "to" box is filled, the
        ' range is BETWEEN '' AND that value.
        If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
            sSQL += "AND A.PENGIRIM='" & SqlText(txtPelanggan_d.Text) & "' " & vbCrLf
        ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text = "" Then

        Else
            sSQL += "AND (A.PENGIRIM BETWEEN '" & SqlText(txtPelanggan_d.Text) & "' AND '" & SqlText(txtPelanggan_s.Text) & "') " & vbCrLf
        End If
        ' Uses the same three-way rule as the sender filter, applied to invoice numbers.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL += "AND A.NO_FAKTUR='" & SqlText(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then

        Else
            sSQL += "AND (A.NO_FAKTUR BETWEEN '" & SqlText(txtFaktur_d.Text) & "' AND '" & SqlText(txtFaktur_s.Text) & "') " & vbCrLf
        End If
        ' An item is identified by the pair of group and code, so when a code is given it is
        ' matched together with whatever is in the group box.
        If txtKodeBarang.Text <> "" Then
            sSQL += " AND B.KLP = '" & SqlText(txtKlpBarang.Text) & "' AND B.KODE = '" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            ' With only a group chosen, the group's INISIAL is read and every group whose INISIAL
            ' starts with it is included. For example, a group with INISIAL "AB" also brings in
            ' groups "ABC" and "AB1". If that query returns no rows, no group condition is added.
            If txtKlpBarang.Text <> "" Then
                Dim sIni As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim ds As New DataSet
                ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sIni) & "%'")
                If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                    ' Quotes each code and puts a comma after every code except the last. For
                    ' example, codes 01 and 02 produce " AND B.KLP IN ( '01','02')".
                    sSQL += " AND B.KLP IN ( "
                    For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & SqlText(ds.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString) & "'"
                        If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                    Next
                    sSQL += ")" & vbCrLf
                End If
            End If
        End If


        ' Runs the assembled insert, which fills the LLOGISTIK rows that the report reads.
        ExecuteSQL(sSQL)

        Dim sKondisi As String
        ' Uses the report engine's bracketed field syntax to limit the report to the rows just
        ' staged for this user.
        sKondisi = "[UID]='" & ModulGlobal.sUserName & "' "
        ' Names and values are paired by index. RangeTgl receives the two dates as "dd/MM/yyyy -
        ' dd/MM/yyyy", and NamaPerusahaan is read from MSYSTEM.
        Dim aNFormula As String() = {"RangeTgl", "NamaPerusahaan"}
        Dim aVFormula As String() = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\LLogistik.repx", sKondisi, aNFormula, aVFormula, "Print Laporan Logistik", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    ''' <summary>
    ''' Lets Escape close the form as well as SimpleButton2.
    ''' </summary>
    Private Sub frmLapLogistik_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Defaults the range to run from the first day of the current month to now; on the 15th, for
    ''' example, it covers the 1st through the 15th.
    ''' </summary>
    Private Sub frmLapLogistik_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        txtPelanggan_d.Focus()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' sValues holds the picked row's columns in SELECT order, so index 1 is KODE here. The box
    ''' therefore stores the code, not the name shown first in the prompt.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        If ShowPrompt("Prompt Pengirim", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves along a chain: sender from, sender to, invoice from, invoice to, both dates,
    ''' group, item code, and finally the print button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pengirim", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pengirim", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pengirim", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs a lookup on every edit, whether typed or picked, so the name label always matches the
    ''' code currently in the box.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' In online mode the prompt lists only invoices from the last three months, though a number
    ''' can still be typed by hand. Index 0 is the BUKTI alias, which is the invoice number.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NPENGIRIM,A.NPENERIMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TLOGISTIKA A "
        If bONLINE Then sSQL += "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        If ShowPrompt("Prompt Logistik", sSQL, "TLOGISTIKA", {"No. Faktur", "Ref", "Tanggal", "Pengirim", "Penerima", "Netto", "Cetak", "User", "User Edit"}, True, {"BUKTI DESC"}, {120, 120, 100, 200, 200, 100, 60, 100, 100}, {True, True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Logistik, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NPENGIRIM,A.NPENERIMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TLOGISTIKA A "
            If bONLINE Then sSQL += "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
            If ShowPrompt("Prompt Logistik", sSQL, "TLOGISTIKA", {"No. Faktur", "Ref", "Tanggal", "Pengirim", "Penerima", "Netto", "Cetak", "User", "User Edit"}, True, {"BUKTI DESC"}, {120, 120, 100, 200, 200, 100, 60, 100, 100}, {True, True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Logistik, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same invoice prompt as the "from" box but fills the upper bound of the range.
    ''' </summary>
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NPENGIRIM,A.NPENERIMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TLOGISTIKA A "
        If bONLINE Then sSQL += "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
        If ShowPrompt("Prompt Logistik", sSQL, "TLOGISTIKA", {"No. Faktur", "Ref", "Tanggal", "Pengirim", "Penerima", "Netto", "Cetak", "User", "User Edit"}, True, {"BUKTI DESC"}, {120, 120, 100, 200, 200, 100, 60, 100, 100}, {True, True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Logistik, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT A.NO_FAKTUR AS BUKTI,A.REF,DATE_FORMAT(A.TGL,'%d/%m/%Y') AS TGL,A.NPENGIRIM,A.NPENERIMA,A.NETTO,A.ICETAK,A.USER_NAME,IFNULL(A.USER_EDIT,A.USER_NAME) AS USER_EDIT FROM TLOGISTIKA A "
            If bONLINE Then sSQL += "WHERE A.TGL >= NOW()-INTERVAL 3 MONTH "
            If ShowPrompt("Prompt Logistik", sSQL, "TLOGISTIKA", {"No. Faktur", "Ref", "Tanggal", "Pengirim", "Penerima", "Netto", "Cetak", "User", "User Edit"}, True, {"BUKTI DESC"}, {120, 120, 100, 200, 200, 100, 60, 100, 100}, {True, True, True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Logistik, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus on to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus on to the item group box.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Index 0 is KODE, the group code that the report filter and the INISIAL lookup expect.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus to the item code, and F1 opens the same group prompt as the button.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Refreshes the group name whenever the group code changes.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' Lists only items with TRACKING='3'. The group is set before the code because the item code
    ''' change handler looks up the name using the group box, so the lookup needs the new group
    ''' already in place.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG WHERE TRACKING='3'", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter on the last field runs the report directly, through PerformClick on the print button.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG WHERE TRACKING='3'", "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up the name by the group and code pair, since a code alone does not identify an item.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub

    ''' <summary>
    ''' Doubles backslashes and single quotes so the value can sit inside a quoted SQL literal. For
    ''' example, a\b'c becomes a\\b''c.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function
End Class
