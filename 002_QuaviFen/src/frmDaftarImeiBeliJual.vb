' Builds a per-user report that pairs each serial number received on a purchase invoice with the
' latest sale of that serial recorded after it. The filter controls (date range, supplier,
' invoice, item group or code, PN, warehouse) are turned into a SQL query over the purchase
' tables. PROSES runs that query, looks up a matching sale for every serial, and writes one row
' per serial into LDAFTARIMEI_BELI_JUAL tagged with sUserName. RefreshGrid then reads back only
' that user's rows into GridControl1, which can be exported to an .xls file. The lookup fields
' share one pattern: F1 or the editor button opens ShowPrompt and copies a column from sValues.
' Enter moves focus along a fixed chain that ends at the warehouse field, where Enter starts the
' process.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Threading.Thread
Imports MySql.Data.MySqlClient
Public Class frmDaftarImeiBeliJual
    ''' <summary>
    ''' Last table loaded by RefreshGrid and bound to GridControl1; a new DataTable replaces it on
    ''' every refresh.
    ''' </summary>
    Dim dtRetail As DataTable
    ''' <summary>
    ''' Adapter for the report query, rebuilt in each RefreshGrid call together with the command
    ''' builder attached to it.
    ''' </summary>
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    Private Sub frmDaftarImeiBeliJual_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default range runs from the first day of the current month to now, e.g. on the 17th
        ' it covers the 1st through the 17th.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
    End Sub

    ''' <summary>
    ''' Order matters: the warehouse permission check must pass before this user's old report rows
    ''' are deleted. The filter query is then built from the form controls, each serial gets its
    ''' sale lookup and insert, and only then is the grid refreshed.
    ''' </summary>
    Private Sub PROSES()
        ' The progress form stays open for the whole run; both exit paths, the permission failure
        ' and the normal end, close it before returning.
        frmProgress2.Show()

        ' The access check applies only when a warehouse is typed, the install is not
        ' multi-branch, the MSYSTEM MLOGIN_GD setting reads "0", and the user is not ADMINISTRATOR
        ' in any letter case. The user then needs an MLOGIN_GD row for that exact warehouse, or
        ' one for GD 'SG'; with neither, the run stops before any data is touched.
        If txtGD.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & sUserName & "' AND GD='" & MySqlHelper.EscapeString(txtGD.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                                frmProgress2.Close()
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Clears this user's rows from the shared report table so the grid shows only the current
        ' run; other users' rows carry their own UID and are left alone.
        ExecuteSQL("DELETE FROM LDAFTARIMEI_BELI_JUAL WHERE UID='" & sUserName & "'")

        ' SORT joins invoice number, date as dd/mm/yyyy and supplier name into one text value,
        ' which is copied into the report row. Because the joins are inner joins, a purchase line
        ' yields rows only if its item exists in MBARANG and it has serial rows in TBELIC, one row
        ' per serial.
        sSQL = "SELECT CONCAT(A.NO_FAKTUR,' - ',DATE_FORMAT(A.TGL, '%d/%m/%Y'),' - ',D.NAMA) AS SORT,A.NO_FAKTUR,A.TGL,B.NAMA,B.GD,B.HARGA,C.SN,C.INPOS,D.NAMA AS SUPPLIER FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN MBARANG ON B.KLP=MBARANG.KLP AND B.KODE=MBARANG.KODE INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG INNER JOIN MSUPPLIER D ON A.SUPP=D.KODE " & vbCrLf
        ' DATE() drops the time part of A.TGL, so both ends of the range are whole days and
        ' inclusive.
        sSQL = sSQL + "WHERE (DATE(A.TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "') " & vbCrLf

        ' Range filters follow one rule, reused for invoices and PN: only the from box filled
        ' gives an equality test, both boxes empty add nothing, and anything else gives BETWEEN.
        ' For example, from S01 and to S05 gives BETWEEN 'S01' AND 'S05', while an empty from box
        ' with S05 gives BETWEEN '' AND 'S05'.
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            sSQL = sSQL + "AND A.SUPP = '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' " & vbCrLf
        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            ' The jump lands on the label directly after End If, so leaving both boxes empty
            ' simply adds no supplier condition.
            GoTo PROSES_LANJUT
        Else
            sSQL = sSQL + "AND (A.SUPP BETWEEN '" & MySqlHelper.EscapeString(txtSupp_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtSupp_s.Text) & "') " & vbCrLf
        End If
PROSES_LANJUT:
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sSQL = sSQL + " AND A.NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' " & vbCrLf
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            GoTo PROSES_LANJUT2
        Else
            sSQL = sSQL + " AND (A.NO_FAKTUR BETWEEN '" & MySqlHelper.EscapeString(txtFaktur_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtFaktur_s.Text) & "') " & vbCrLf
        End If
PROSES_LANJUT2:
        ' A chosen item code pins both group and code, because item codes are matched together
        ' with KLP, as in the MBARANG join.
        If txtKodeBarang.Text <> "" Then
            sSQL = sSQL + " AND B.KLP = '" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND B.KODE = '" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            ' With only a group, the filter widens to every group whose INISIAL starts with the
            ' chosen group's INISIAL. If that INISIAL is HP and groups 01 and 07 have INISIAL
            ' values starting with HP, the clause becomes B.KLP IN ('01','07').
            If txtKlpBarang.Text <> "" Then
                Dim sInis As String
                sInis = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim rsx As New DataSet
                rsx = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & MySqlHelper.EscapeString(sInis) & "%'")
                If sInis <> "" AndAlso rsx.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL = sSQL + " AND B.KLP IN ( "
                    ' A comma follows every code except the last, so the list is well formed for
                    ' any count of one or more.
                    For i As Integer = 0 To rsx.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & MySqlHelper.EscapeString(rsx.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString) & "'"
                        If i <> rsx.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL = sSQL + ","
                        End If
                    Next
                    sSQL = sSQL + ")" + vbCrLf
                Else
                    ' When the group has no INISIAL, or nothing matched, the condition uses the
                    ' @p0 placeholder; txtKlpBarang.Text is the value passed with the query to
                    ' GetDataSetParam below.
                    sSQL = sSQL + " AND B.KLP = @p0 " & vbCrLf
                End If
            End If
        End If

        If txtPN_d.Text <> "" And txtPN_s.Text = "" Then
            ' A % in the from box switches to LIKE with that pattern, and the to box is then
            ' ignored, e.g. SM-A% matches every PN beginning with SM-A.
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL + " AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
            Else
                sSQL = sSQL + " AND MBARANG.PN='" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
            End If
        ElseIf txtPN_d.Text = "" And txtPN_s.Text = "" Then
            GoTo PROSES_LANJUT3
        Else
            If txtPN_d.Text.Contains("%") Then
                sSQL = sSQL + " AND MBARANG.PN LIKE '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' " & vbCrLf
            Else
                sSQL = sSQL + " AND (MBARANG.PN BETWEEN '" & MySqlHelper.EscapeString(txtPN_d.Text) & "' AND '" & MySqlHelper.EscapeString(txtPN_s.Text) & "') " & vbCrLf
            End If
        End If
PROSES_LANJUT3:

        ' A typed warehouse has already passed the access check at the top, so it is used
        ' directly.
        If txtGD.Text <> "" Then
            sSQL = sSQL + " AND B.GD = '" & MySqlHelper.EscapeString(txtGD.Text) & "' " & vbCrLf
        Else
            ' With no warehouse typed, the same conditions as the top check limit results to the
            ' warehouses listed for the user in MLOGIN_GD. A user with the GD 'SG' row gets no
            ' warehouse limit.
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                            sSQL = sSQL + "AND B.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "') " & vbCrLf
                        End If
                    End If
                End If
            End If
        End If

        Dim rsIMEI As New DataSet
        ' The result table is named SN, and every later access in this method reads it by that
        ' name.
        rsIMEI = GetDataSetParam("SN", sSQL, txtKlpBarang.Text)
        If rsIMEI.Tables("SN").Rows.Count > 0 Then
            Dim sFakturJual, sTglJual, sCustomer, sNCustomer, sHargaJual As String
            sFakturJual = "" : sTglJual = "" : sCustomer = "" : sNCustomer = "" : sHargaJual = ""
            For i As Integer = 0 To rsIMEI.Tables("SN").Rows.Count - 1
                ' An exception in any serial's lookup or insert skips only that serial, and the
                ' loop carries on with the next one.
                Try
                    ' The sale fields are reset for each serial, so a serial without a sale gets
                    ' empty values instead of the previous serial's sale.
                    sFakturJual = "" : sTglJual = "" : sCustomer = "" : sNCustomer = "" : sHargaJual = ""
                    ' Finds the sale of the same serial whose INPOS is greater than the purchase
                    ' row's INPOS, taking the highest INPOS. A serial bought and sold several
                    ' times is therefore matched to its most recent sale after this purchase.
                    sSQL = "SELECT A.NO_FAKTUR,A.TGL,A.PELANGGAN,D.NAMA AS NPELANGGAN,B.HARGA FROM TJUALA A INNER JOIN MPELANGGAN D ON A.PELANGGAN=D.KODE INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE " & _
                    "C.SN='" & MySqlHelper.EscapeString(rsIMEI.Tables("SN").Rows(i).Item("SN").ToString) & "' AND C.INPOS>'" & MySqlHelper.EscapeString(rsIMEI.Tables("SN").Rows(i).Item("INPOS").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1 "
                    Dim rs As New DataSet
                    rs = GetDataSet("JUAL", sSQL)
                    If rs.Tables("JUAL").Rows.Count > 0 Then
                        sFakturJual = rs.Tables("JUAL").Rows(0).Item("NO_FAKTUR").ToString
                        ' The sale date is written as yyyy/MM/dd text, and the sale price is
                        ' formatted with thousands grouping, e.g. 1500000 becomes 1,500,000 under
                        ' a culture that groups with commas.
                        sTglJual = CDate(rs.Tables("JUAL").Rows(0).Item("TGL")).ToString("yyyy/MM/dd")
                        sCustomer = rs.Tables("JUAL").Rows(0).Item("PELANGGAN").ToString
                        sNCustomer = rs.Tables("JUAL").Rows(0).Item("NPELANGGAN").ToString
                        sHargaJual = CDbl(rs.Tables("JUAL").Rows(0).Item("HARGA")).ToString("#,##0")
                    End If
                    ' One report row is inserted per serial whether or not a sale was found;
                    ' purchase values come from the SN row, sale values from the strings above.
                    sSQL = "INSERT INTO LDAFTARIMEI_BELI_JUAL(UID,SORT,SN,NAMA,GD,HARGA,FAKTUR_JUAL,TGL_JUAL,PELANGGAN,NPELANGGAN,HARGA_JUAL) VALUES ('" & sUserName & "','" & MySqlHelper.EscapeString(rsIMEI.Tables("SN").Rows(i).Item("SORT").ToString) & "',"
                    sSQL = sSQL + "'" & MySqlHelper.EscapeString(rsIMEI.Tables("SN").Rows(i).Item("SN").ToString) & "','" & MySqlHelper.EscapeString(rsIMEI.Tables("SN").Rows(i).Item("NAMA").ToString) & "','" & MySqlHelper.EscapeString(rsIMEI.Tables("SN").Rows(i).Item("GD").ToString) & "','" & MySqlHelper.EscapeString(rsIMEI.Tables("SN").Rows(i).Item("HARGA").ToString) & "',"
                    sSQL = sSQL + "'" & MySqlHelper.EscapeString(sFakturJual) & "','" & sTglJual & "','" & MySqlHelper.EscapeString(sCustomer) & "','" & MySqlHelper.EscapeString(sNCustomer) & "','" & sHargaJual & "')"
                    ExecuteSQL(sSQL)
                Catch ex As Exception

                End Try
            Next
        End If

        ' Runs even when no serials matched, so the grid then shows an empty table for this user.
        RefreshGrid()

        frmProgress2.Close()
    End Sub

    ''' <summary>
    ''' Reads this user's rows back from the report table and binds them to the grid. A failure is
    ''' shown in a message box and leaves the previous binding in place.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            sSQL = "SELECT * FROM LDAFTARIMEI_BELI_JUAL WHERE UID='" & sUserName & "'"
            ' CN is the shared connection; the adapter and command builder are recreated and
            ' stored in the form fields on every call.
            daRetail = New MySqlDataAdapter(sSQL, CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            GridControl1.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The supplier prompt's columns are NAMA, KODE, AL1, so sValues(1) puts the code, not the
    ''' name, into the box.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the to supplier box; F1 opens the same prompt as the editor button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same supplier prompt as the from box, filling the upper end of the range with the code.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter continues the focus chain to the from invoice box.
    ''' </summary>
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When bAdaToko is set, the invoice list is limited to invoices of sToko. sValues(0) is
    ''' NO_FAKTUR, the first column. Newest invoices are listed first, by date and then by number.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter leads to the to invoice box.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter hands focus to the date range.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter leads to the end date.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter after the end date jumps to the warehouse field, where a second Enter starts the
    ''' process.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The group prompt lists KODE first, so sValues(0) is the group code.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item prompt's columns are NAMA, PN, KLP, KODE. The group is set before the code because
    ''' changing txtKodeBarang looks up the name using the current txtKlpBarang; setting the code
    ''' first would look it up under the old group.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the from PN box.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the PN, sValues(0), is copied; the group and code from the same prompt row are not
    ''' used.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter after the to PN goes to the warehouse field.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Warehouses with TIPE '1' are never offered, and a null TIPE counts as '0'. Outside
    ''' multi-branch mode the list follows the same MLOGIN_GD rule as PROSES; in multi-branch mode
    ''' without bAdaToko it is limited to CABANG sToko. The warehouse code is the third column,
    ''' hence sValues(2).
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                        sSQL = sSQL + "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL = sSQL + "AND CABANG='" & sToko & "' "
            End If
        End If

        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter here clicks SimpleButton1, which runs PROSES; F1 builds the same filtered list as the
    ''' editor button.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                            sSQL = sSQL + "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL = sSQL + "AND CABANG='" & sToko & "' "
                End If
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps the name label in step with every change to the code, whether typed or set from a
    ''' prompt.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp_s.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & MySqlHelper.EscapeString(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Starts the report build with the current filters.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        PROSES()
    End Sub

    ''' <summary>
    ''' Exports GridView1 as currently shown, through the DevExpress .xls exporter, to the file the
    ''' user picks; cancelling the dialog does nothing.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        SaveFileDialog1.Filter = "Files.xls (*.xls)|*.xls"
        SaveFileDialog1.RestoreDirectory = True
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            GridView1.ExportToXls(SaveFileDialog1.FileName)
            MsgBox("Berhasil Export ke Excel...", MsgBoxStyle.Information, "Export")
        End If
    End Sub

    ''' <summary>
    ''' Fills the ROW_NO column with a running number, e.g. data row index 0 shows "1.". A negative
    ''' list index, which is not a data row, shows the total row count instead.
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = (GridView1.RowCount).ToString & "."
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Looks up the item name by group and code together, so it depends on txtKlpBarang already
    ''' holding the right group.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

End Class
