' Fills the form's filter fields and builds a per-user stock snapshot from them. Lookup prompts
' fill the PN, GD range, txtToko and supplier editors. Enter moves focus along a fixed chain
' (txtPN_s, txtGD_d, txtGD_s, dtTgl, cboSN, cboTampilHarga, then txtToko or SimpleButton1).
' EditValueChanged handlers copy the matching NAMA from the master tables into the name editors.
' TglHariIni clears the current user's LPersediaanAkhir rows and refills them from STATUS_SN
' joined to MBARANG, filtered by those same fields. The GD prompts share the outer sSQL field, and
' every prompt reads its result from sValues after ShowPrompt returns True.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraReports.UI
Imports QuaviFen.ModuleProject

Partial Public Class frmUpdateHargaStock
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        ' The value is read from sValues(0) because PN is the first column in the SELECT list.
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to txtGD_d; F1 opens the same PN prompt as the editor button.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtGD_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_d.ButtonClick
        ' Rows with TIPE '1' are excluded, and a NULL TIPE is counted as '0', so untyped rows stay
        ' listed. A single-branch setup where MSYSTEM.MLOGIN_GD reads "0" limits any user other
        ' than ADMINISTRATOR (in any letter case) to the KODE values listed for them in MLOGIN_GD.
        ' A user with a GD='SG' row keeps the full list. Multi-branch mode instead limits rows to
        ' CABANG = sToko unless bAdaToko is set.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                        sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                    End If
                End If
            End If
        Else
            If Not bAdaToko Then
                sSQL += "AND CABANG='" & sToko & "' "
            End If
        End If
        ' KODE is the third selected column, so the code is taken from sValues(2).
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD_d.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Same prompt and restrictions as the button handler; Enter moves on to txtGD_s.
    ''' </summary>
    Private Sub txtGD_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                            sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                        End If
                    End If
                End If
            Else
                If Not bAdaToko Then
                    sSQL += "AND CABANG='" & sToko & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD_d.Text = sValues(2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' txtGD_s is the upper end of the GD range that TglHariIni applies; the query is built exactly
    ''' as for txtGD_d.
    ''' </summary>
    Private Sub txtGD_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_s.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                        sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                    End If
                End If
            End If
        Else
            If Not bAdaToko Then
                sSQL += "AND CABANG='" & sToko & "' "
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtGD_s.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to dtTgl; F1 repeats the restricted GD prompt.
    ''' </summary>
    Private Sub txtGD_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                            sSQL += "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                        End If
                    End If
                End If
            Else
                If Not bAdaToko Then
                    sSQL += "AND CABANG='" & sToko & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtGD_s.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub dtTgl_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to cboTampilHarga.
    ''' </summary>
    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTampilHarga.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This is the end of the Enter chain. With bAdaToko set, focus goes to txtToko first;
    ''' otherwise SimpleButton1 is clicked at once.
    ''' </summary>
    Private Sub cboTampilHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles cboTampilHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' KODE is the second selected column here, so the code comes from sValues(1).
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If

    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty txtToko opens the prompt instead of submitting, so SimpleButton1
            ' is only clicked once a code is present.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The lookup uses both txtKlpBarang and txtKodeBarang as they stand when KODE changes. Only
    ''' this handler writes txtNamaBarang, so a later KLP change does not refresh it.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = CStr(GetFieldValue("MBARANG", "KLP='" & EscSql(txtKlpBarang.Text) & "' AND KODE='" & EscSql(txtKodeBarang.Text) & "'", "NAMA", ""))
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & EscSql(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Each edit, including each keystroke, runs one lookup, so the name tracks the code as it is
    ''' typed.
    ''' </summary>
    Private Sub txtGD_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_d.EditValueChanged
        txtNamaGD_d.Text = GetFieldValue("MGUDANG", "KODE='" & EscSql(txtGD_d.Text) & "'", "NAMA", "").ToString

    End Sub

    Private Sub txtGD_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_s.EditValueChanged
        txtNamaGD_s.Text = GetFieldValue("MGUDANG", "KODE='" & EscSql(txtGD_s.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscSql(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' TglHariIni filters NRELASI on the name shown in txtNamaSupp_d, not on the code typed here.
    ''' </summary>
    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & EscSql(txtSupp_d.Text) & "'", "NAMA", "").ToString

    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        ' Enter does nothing in this editor; only F1 opens the supplier prompt.
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A Nothing input becomes "" before MySqlHelper.EscapeString escapes quotes and backslashes.
    ''' The result is only meant for use inside single-quoted MySQL literals.
    ''' </summary>
    Private Shared Function EscSql(ByVal sValue As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(sValue, ""))
    End Function

    Private Sub TglHariIni()
        Try
            frmProgress2.Show()
            ' Rows are keyed by UID, so only the current user's earlier snapshot is removed before
            ' the rebuild, and other users' rows are kept.
            ExecuteSQL("DELETE FROM LPersediaanAkhir WHERE UID='" & sUserName & "'")
            ' SORT1 takes the expression of the first checked box among CheckEdit0 to CheckEdit3,
            ' in that order. With none checked it stays the literal '', so every row gets the same
            ' SORT1.
            Dim sSQL1 As String = "''"
            If CheckEdit0.Checked Then
                sSQL1 = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked Then
                sSQL1 = "MBARANG.PN"
            ElseIf CheckEdit2.Checked Then
                sSQL1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP)"
            ElseIf CheckEdit3.Checked Then
                sSQL1 = "CONCAT(A.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=A.GD),''))"
            End If

            ' SORT2 is chosen the same way from CheckEdit4 to CheckEdit7.
            Dim sSQL2 As String = "''"
            If CheckEdit4.Checked Then
                sSQL2 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked Then
                sSQL2 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked Then
                sSQL2 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP)"
            ElseIf CheckEdit7.Checked Then
                sSQL2 = "CONCAT(A.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=A.GD),''))"
            End If


            Dim sSQL As String = ""
            ' JMARKUP = 0 treats MARKUP as a percentage; any other value adds it as an amount. For
            ' example, with HARGA 10000 and MARKUP 15, the result is 11500 when JMARKUP is 0 and
            ' 10015 otherwise.
            Dim sAlias1 As String = "CASE WHEN MBARANG.JMARKUP=0 THEN A.HARGA+(A.HARGA*(MBARANG.MARKUP/100)) ELSE A.HARGA+MBARANG.MARKUP END"
            ' INSERT ... SELECT maps columns by position, so the SELECT aliases are ignored. A.HPP
            ' lands in STD_BELI, A.NRELASI in RELASI, and the marked-up price in HARGA_BELI. Each
            ' STATUS_SN row with MK 'M' becomes one line with QTY, TRACKING and JUMLAH fixed at 1.
            sSQL = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " & vbCrLf
            sSQL += "SELECT '" & sUserName & "',A.MK,A.KLP,A.KODE,MBARANG.NAMA,A.HPP AS HARGA,MBARANG.HJUAL AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,1 AS JUMLAH,A.GD," + vbCrLf
            sSQL += "A.INPOS,A.SN,A.BUKTI,A.NRELASI," & sAlias1 & " AS HARGA," & sSQL1 & " AS SORT1," & sSQL2 & " AS SORT2,A.TGL FROM STATUS_SN A INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE WHERE A.MK='M'" & vbCrLf

            ' Only the first non-empty item filter applies, in this order: PN, then the exact
            ' KLP+KODE pair, then the KLP family.
            If txtPN_d.Text <> "" Then
                ' A PN containing % is used as a LIKE pattern and the upper bound is ignored.
                ' Otherwise the filter is an inclusive string range from txtPN_d to txtPN_s, or
                ' txtPN_d alone when txtPN_s is empty.
                If txtPN_d.Text.Contains("%") Then
                    sSQL += "AND MBARANG.PN LIKE '" & EscSql(txtPN_d.Text) & "' " & vbCrLf
                Else
                    sSQL += "AND MBARANG.PN BETWEEN '" & EscSql(txtPN_d.Text) & "' AND '" & EscSql(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) & "' " & vbCrLf
                End If
            ElseIf txtKodeBarang.Text <> "" Then
                sSQL += "AND A.KLP='" & EscSql(txtKlpBarang.Text) & "' AND A.KODE='" & EscSql(txtKodeBarang.Text) & "' " & vbCrLf

            ElseIf txtKlpBarang.Text <> "" Then
                ' The KLP family is every MKLPBARANG row whose INISIAL starts with the INISIAL of
                ' the chosen KLP. For example, an INISIAL of "AB" takes in KLP rows whose INISIAL
                ' is "AB" or "ABC".
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & EscSql(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dsKLP As New DataSet
                dsKLP = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & EscSql(sInisial) & "%'")
                ' If the lookup returns no rows, no KLP condition is added and items from every
                ' KLP remain.
                If dsKLP.Tables("MKLPBARANG").Rows.Count > 0 Then
                    ' The leading space is needed because this clause follows the
                    ' vbCrLf-terminated WHERE part. A comma is written after every code except the
                    ' last.
                    sSQL += " AND A.KLP IN ( "
                    For i As Integer = 0 To dsKLP.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & EscSql(dsKLP.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString) & "'"
                        If Not i = dsKLP.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                    Next
                    sSQL += ")"
                End If
            End If


            ' With only txtGD_d filled, one GD is matched; with both filled, the range is
            ' inclusive. txtGD_s on its own adds no condition.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                sSQL += "AND A.GD='" & EscSql(txtGD_d.Text) & "' " & vbCrLf
            ElseIf txtGD_d.Text <> "" And txtGD_s.Text <> "" Then
                sSQL += "AND A.GD BETWEEN '" & EscSql(txtGD_d.Text) & "' AND '" & EscSql(txtGD_s.Text) & "' " & vbCrLf
            End If

            ' The same MLOGIN_GD restriction as the prompts applies here. In multi-branch mode no
            ' CABANG condition is added to the snapshot.
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                            sSQL += "AND A.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "') " & vbCrLf
                        End If
                    End If
                End If
            End If

            If txtSupp_d.Text <> "" Then
                sSQL += "AND A.NRELASI='" & EscSql(txtNamaSupp_d.Text) & "' " & vbCrLf
            End If

            ' The DELETE has already run by this point, so a failing INSERT leaves the user's rows
            ' empty and the error text is shown in a message box.
            ExecuteSQL(sSQL)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 clears and disables dtTgl. Any other choice resets it to the current date and time
    ''' and enables it.
    ''' </summary>
    Private Sub cboTgl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboTgl.SelectedIndexChanged
        If cboTgl.SelectedIndex = 0 Then
            dtTgl.Text = ""
            dtTgl.Enabled = False
        Else
            dtTgl.DateTime = Now()
            dtTgl.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only the ROW_NO column is changed. It shows a 1-based number followed by a dot, so source
    ''' index 4 displays "5.". Rows without a source index (a negative index) show the view's
    ''' RowCount instead.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Dim col As DevExpress.XtraGrid.Columns.GridColumn = e.Column

        Select Case col.Name
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString() + "."
                Else
                    e.DisplayText = GridView6.RowCount.ToString() + "."
                End If

        End Select
    End Sub

End Class
