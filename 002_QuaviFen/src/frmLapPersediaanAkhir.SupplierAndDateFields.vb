Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraReports.UI
Imports System.Data.SqlClient
Partial Public Class frmLapPersediaanAkhir
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' MySQL treats backslash as an escape inside string literals by default, so it is doubled
    ''' along with quotes. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function SqlStr(value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang",
                         "SELECT NAMA,KODE,AL1 FROM MCABANG",
                          "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter opens the prompt only when the box is empty. Otherwise it runs SimpleButton1.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang",
                         "SELECT NAMA,KODE,AL1 FROM MCABANG",
                          "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The name depends on the group as well, but changing only the group does not refresh it.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlStr(txtKlpBarang.Text) & "' AND KODE='" & SqlStr(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtGD_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_d.EditValueChanged
        txtNamaGD_d.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtGD_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_s.EditValueChanged
        txtNamaGD_s.Text = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtGD_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp_d.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier",
                         "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                          "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        ' Unlike the branch box, Enter here does nothing.
        If e.KeyCode = Keys.Enter Then
            Exit Sub
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier",
                         "SELECT NAMA,KODE,AL1 FROM MSUPPLIER",
                          "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub TglHariIni()
        Try
            frmProgress2.Show()
            ' Only this user's rows are cleared, so a rerun does not duplicate them and other
            ' users' reports stay intact. If a later step fails, this user's table is left empty.
            ExecuteSQL("DELETE FROM LPersediaanAkhir WHERE UID='" & SqlStr(sUserName) & "'")
            ' "''" puts an empty text constant in the sort column when no option is checked.
            ' Within each group, the first checked option wins.
            Dim SORT1 As String = "''", SORT2 As String = "''"
            If CheckEdit0.Checked Then
                SORT1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked Then
                SORT1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked Then
                SORT1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP)"
            ElseIf CheckEdit3.Checked Then
                SORT1 = "CONCAT(A.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=A.GD),''))"
            End If

            If CheckEdit4.Checked Then
                SORT2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked Then
                SORT2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked Then
                SORT2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP)"
            ElseIf CheckEdit7.Checked Then
                SORT2 = "CONCAT(A.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=A.GD),''))"
            End If
            Dim Str As String = ""
            ' JMARKUP=0 means MARKUP is a percentage. For example, cost 1,000,000 with markup 10
            ' gives 1,100,000. Any other JMARKUP adds MARKUP as a fixed amount, so 1,000,000 +
            ' 50,000 gives 1,050,000.
            Dim HJUAL As String = "CASE WHEN MBARANG.JMARKUP=0 THEN A.HARGA+(A.HARGA*(MBARANG.MARKUP/100)) ELSE A.HARGA+MBARANG.MARKUP END"
            Str = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,GAMBAR,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            ' INSERT ... SELECT matches columns by position, not by alias, so both lists must stay
            ' in step at 21 columns each. The aliases HARGA and STD_JUAL have no effect on where
            ' values land.
            Str = Str & "SELECT '" & SqlStr(sUserName) & "',A.MK,A.KLP,A.KODE,MBARANG.NAMA,MBARANG.GAMBAR,A.HPP AS HARGA,MBARANG.HJUAL AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,1 AS JUMLAH,A.GD," & vbCrLf
            ' Each STATUS_SN row is one unit, so QTY and JUMLAH are fixed at 1. A second serial is
            ' appended as "SN/SERIAL_NUMBER". Every later filter starts with AND because this
            ' WHERE clause is always present.
            Str = Str & "A.INPOS,CASE WHEN A.SERIAL_NUMBER IS NULL THEN A.SN ELSE CONCAT(A.SN,'/',A.SERIAL_NUMBER) END AS SN,A.BUKTI,A.NRELASI," & HJUAL & " AS HARGA," & SORT1 & " AS SORT1," & SORT2 & " AS SORT2,A.TGL FROM STATUS_SN A INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE WHERE A.MK='M'" & vbCrLf
            ' Only the first non-empty filter among part number, name, item code and group is
            ' used. A part number containing % is matched with LIKE, and the "to" box is ignored.
            If txtPN_d.Text <> "" Then
                If txtPN_d.Text.Contains("%") Then
                    Str = Str & "AND MBARANG.PN LIKE '" & SqlStr(txtPN_d.Text) & "' " & vbCrLf
                Else
                    Str = Str & "AND MBARANG.PN BETWEEN '" & SqlStr(txtPN_d.Text) & "' AND '" & SqlStr(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            Else
                ' A code entered in txtKodeBarang fills this name box through its lookup, so the
                ' name LIKE filter applies before the code filter is reached.
                If txtNamaBarang.Text <> "" Then
                    Str = Str & "AND MBARANG.NAMA LIKE '%" & SqlStr(txtNamaBarang.Text) & "%' " & vbCrLf
                Else
                    If txtKodeBarang.Text <> "" Then
                        ' An item is keyed by group plus code, the same pair used in the join, so
                        ' the group box must also be filled.
                        Str = Str & "AND A.KLP='" & SqlStr(txtKlpBarang.Text) & "' AND A.KODE='" & SqlStr(txtKodeBarang.Text) & "' " & vbCrLf
                    Else
                        If txtKlpBarang.Text <> "" Then
                            ' The chosen group widens to every group whose INISIAL starts with its
                            ' INISIAL. If no group matches, no group filter is added.
                            Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlStr(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                            Dim ds As New DataSet, i As Int32
                            ds = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlStr(Inisial) & "%'")
                            If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                                Str = Str & " AND A.KLP IN ( "
                                For i = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                                    Str = Str & "'" & ds.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                                    If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                                        Str = Str & ","
                                    End If
                                Next
                                Str = Str & ")"
                            End If
                        End If
                    End If
                End If
            End If
            ' A "to" warehouse on its own ends a range from the lowest code.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                Str = Str & "AND A.GD='" & SqlStr(txtGD_d.Text) & "' " & vbCrLf
            End If
            If txtGD_s.Text <> "" Then
                Str = Str & "AND A.GD BETWEEN '" & SqlStr(txtGD_d.Text) & "' AND '" & SqlStr(txtGD_s.Text) & "' " & vbCrLf
            End If
            ' With no warehouse given, rows are limited to this user's MLOGIN_GD warehouses. This
            ' does not apply in multi-branch mode, when MSYSTEM.MLOGIN_GD is not "0", for
            ' ADMINISTRATOR, or when the user has a GD='SG' row.
            If txtGD_d.Text = "" And txtGD_s.Text = "" Then
                If Not bMultiCabang Then
                    If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") Then
                                Str = Str & "AND A.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlStr(sUserName) & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If
            If txtSupp_d.Text <> "" Then
                ' NRELASI is compared with the supplier name shown beside the box, not with the
                ' code typed into it.
                Str = Str & "AND A.NRELASI='" & SqlStr(txtNamaSupp_d.Text) & "' " & vbCrLf
            End If

            ExecuteSQL(Str)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cboTgl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTgl.SelectedIndexChanged
        ' Index 0 clears and locks the date. Any other choice resets it to today.
        If cboTgl.SelectedIndex = 0 Then
            dtTgl.Text = ""
            dtTgl.Enabled = False
        Else
            dtTgl.DateTime = Now
            dtTgl.Enabled = True
        End If

    End Sub

    Private Sub PanelControl2_Paint(sender As Object, e As PaintEventArgs) Handles PanelControl2.Paint

    End Sub
End Class
