' Rebuilds the LSTOCKSERVICE2 work table from service-status rows and opens a report over it,
' using the filters and sort choices entered on this form. The print button empties the table,
' then runs one INSERT...SELECT. Check boxes pick the SQL expressions stored as SORT1 and SORT2,
' and the filled filter boxes add WHERE clauses. The lookup handlers fill those boxes through
' ShowPrompt, taking the picked row from sValues by column position. Enter moves focus from group
' to item code to customer, and Escape closes the form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms.ToolTip
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports BELREVEX
Imports MySql.Data.MySqlClient

Public Class frmLapStockService2

    Private Sub frmLapStockService2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7

    End Sub
    Private Sub frmLapStockService2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim sFilter As String = ""
        ' The table is cleared first so the report sees only the rows this run inserts.
        ExecuteSQL("DELETE FROM LSTOCKSERVICE2")
        sSQL = "INSERT INTO LSTOCKSERVICE2(SORT1,SORT2,SN,KLP,KODE,NAMA,BUKTI,TGL,NRELASI,GD,KERUSAKAN,LOKASI,DURASI) " & vbCrLf
        ' A constant SQL literal gives every row the same sort key when no box in a group is
        ' checked.
        Dim sSort1 As String = "''" : Dim sSort2 As String = "''"

        ' The boxes are tested in order and the first checked one wins, so CheckEdit0 beats
        ' CheckEdit1 and CheckEdit2; the same holds for 3, 4 and 5 below.
        If CheckEdit0.Checked = True Then
            sSort1 = "A.NRELASI"
        ElseIf CheckEdit1.Checked = True Then
            sSort1 = "A.NAMA"
        ElseIf CheckEdit2.Checked = True Then
            ' Sorting by group uses the group's name, fetched per row by a correlated subquery,
            ' rather than its code.
            sSort1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP)"
        End If
        If CheckEdit3.Checked = True Then
            sSort2 = "A.NRELASI"
        ElseIf CheckEdit4.Checked = True Then
            sSort2 = "A.NAMA"
        ElseIf CheckEdit5.Checked = True Then
            sSort2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP)"
        End If
        sSQL &= "SELECT " & sSort1 & " AS SORT1," & sSort2 & " AS SORT2,A.SN,A.KLP,A.KODE,A.NAMA,A.BUKTI,A.TGL,A.NRELASI,A.GD," & vbCrLf
        ' The three damage fields are joined with spaces. LOKASI 1 and 2 map to labelled texts,
        ' and every other value, NULL included, maps to '3. SELESAI'. The number prefix makes text
        ' order follow the location order.
        sSQL &= "CONCAT(A.KERUSAKAN1,' ',A.KERUSAKAN2,' ',A.KERUSAKAN3) AS KERUSAKAN,CASE WHEN A.LOKASI=1 THEN '1. INTERNAL' WHEN A.LOKASI=2 THEN '2. EXTERNAL' ELSE '3. SELESAI' END AS LOKASI," & vbCrLf
        ' Days elapsed are counted from a different date per location, chosen to match the LOKASI
        ' branch above. For example, with LOKASI=2 and a send date ten days ago, DURASI is 10.
        sSQL &= "CASE WHEN A.LOKASI=1 THEN DATEDIFF(NOW(),GET_TGLSERVICE(A.SN)) WHEN A.LOKASI=2 THEN DATEDIFF(NOW(),GET_TGLSERVICEKIRIM(A.SN)) ELSE DATEDIFF(NOW(),GET_TGLSERVICEKEMBALI(A.SN)) END AS DURASI" & vbCrLf
        ' Only rows with MK='M' are kept, and JFORM '7' rows are excluded.
        sSQL &= "FROM STATUS_SERVICE A WHERE A.JFORM<>'7' AND A.MK='M' " & vbCrLf
        ' An item code takes precedence: group and code are matched exactly, and the group-prefix
        ' expansion below is skipped.
        If txtKodeBarang.Text <> "" Then
            sSQL &= "AND A.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND A.KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            If txtKlpBarang.Text <> "" Then
                ' The chosen group's INISIAL is read, and then every group whose INISIAL starts
                ' with it is listed, so INISIAL 'AB' would also pull in a group with 'ABC'.
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dt As New DataSet
                dt = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInisial) & "%'")
                ' If the chosen group has no INISIAL or does not exist, only that exact group code is matched.
                If sInisial <> "" AndAlso dt.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL &= " AND A.KLP IN ( "
                    ' A comma follows every code except the last, so three codes give
                    ' ('X','Y','Z').
                    For i As Integer = 0 To dt.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL &= "'" & dt.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> dt.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL &= ","
                    Next
                    sSQL &= ")"
                Else
                    sSQL &= " AND A.KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' " & vbCrLf
                End If
            End If
        End If
        If txtPelanggan.Text <> "" Then
            ' The customer box holds the customer KODE picked from MPELANGGAN, which is compared
            ' with RELASI here.
            sSQL &= "AND A.RELASI='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "' " & vbCrLf
        End If
        ExecuteSQL(sSQL)

        Dim ParNama() As String = {"NamaPerusahaan"}
        ' The report gets one parameter, the company name read from MSYSTEM with no condition; the
        ' positions in ParNama and ParNilai must match.
        Dim ParNilai() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' sFilter is never changed, so the report shows whatever the INSERT above left in the work
        ' table.
        ShowReportRibbon(Application.StartupPath & "\Report\LStockService2.repx", sFilter, ParNama, ParNilai, "Laporan Stock Service", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                      New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, _
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            ' Index 1 is KODE, the second column of the prompt query; the name in column 0 is not
            ' kept.
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the item code box instead of submitting.
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", _
                          New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, _
                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The prompt's columns NAMA, PN, KLP and KODE arrive in sValues as indices 0 to 3.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, _
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            ' The group box is overwritten with the item's own group so that group and code agree
            ' when both are matched at the item-code filter.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub
    Private Sub txtBrg_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter continues to the customer box, the last filter.
            txtPelanggan.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                          New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, _
                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                      ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            ' Setting Text fires EditValueChanged, which fills the customer name.
            txtPelanggan.Text = sValues(1)
        End If
    End Sub
    Private Sub txtPelanggan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPelanggan.KeyDown
        ' Only F1 is handled, since this is the last field and Enter has nowhere further to go.
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, _
                          ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
                txtPelanggan.Text = sValues(1)
            End If
        End If

    End Sub
    Private Sub txtPelanggan_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        ' An unknown or empty code yields the default "", which clears the shown name.
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
