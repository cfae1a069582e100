' Builds a minimum-stock report. Pressing the print button first checks that the user may use the
' chosen warehouse. It then empties LMINIMALSTOCK and refills it with an INSERT…SELECT filtered by
' stock threshold, warehouse, zero stock and item group or item. Last, it opens the LMinimalStock
' report over that table. Lookup prompts and name-refresh handlers fill the warehouse, group and
' item boxes that the print step reads, and the prompts return the chosen row through the shared
' sValues array.
Imports DevExpress.XtraEditors.Filtering
Imports BELREVEX.CELLULAR
Public Class frmLapMinimalStock

    Private Sub frmLapMinimalStock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both buttons take their icons from the main form's shared image list, so the indexes
        ' depend on that list's order.
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' The stock threshold field gets focus, since it is the one value every report run uses.
        txtJumlah.Focus()
    End Sub

    Private Sub frmLapMinimalStock_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escapes text for single-quoted SQL literals: null becomes empty, each backslash is doubled
    ''' and each quote is doubled, so O'Neil becomes O''Neil and A\B becomes A\\B.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return If(sValue, "").Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' A typed warehouse is refused only if all of these hold: single-branch mode, the MSYSTEM
        ' flag MLOGIN_GD equals "0", and the user is not ADMINISTRATOR (compared in upper case).
        ' The user must also have no MLOGIN_GD row for that warehouse and no row with GD 'SG'.
        ' Either row lets the report run.
        If Not txtGD.Text = "" Then
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "UID='" & SqlText(sUserName) & "' AND GD='" & SqlText(txtGD.Text) & "'") Then
                            If Not bValidFieldValue("MLOGIN_GD", "GD='" & "SG" & "' AND UID='" & SqlText(sUserName) & "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The table is cleared before every run, so the report shows only the rows inserted below.
        ExecuteSQL("DELETE FROM LMINIMALSTOCK")

        sSQL = "INSERT INTO LMINIMALSTOCK(GD,NGD,KLP,KODE,NAMA,STOCK)" & vbCrLf
        sSQL &= "SELECT A.GD,CONCAT(A.GD,' - ',C.NAMA) AS NGD,B.KLP,B.KODE,B.NAMA,A.STOCK FROM MGUDANGDETIL A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE INNER JOIN MGUDANG C ON A.GD=C.KODE "
        ' The threshold is inclusive: with 5, items holding 5 or fewer units are listed.
        sSQL &= "WHERE A.STOCK<='" & CStr(txtJumlah.Value) & "' "
        If Not txtGD.Text = "" Then
            sSQL = sSQL & "AND A.GD='" & SqlText(txtGD.Text) & "'"
        Else
            ' With no warehouse chosen, the same access conditions as above limit the rows to the
            ' user's own MLOGIN_GD warehouses. A user with the 'SG' row keeps every warehouse.
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='" & "SG" & "' AND UID='" & SqlText(sUserName) & "'") Then
                            sSQL &= "AND A.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "') " & vbCrLf
                        End If
                    End If
                End If
            End If
        End If

        ' With CheckEdit1 unchecked, zero-stock rows are dropped, even though they also meet the
        ' threshold.
        If CheckEdit1.Checked = False Then
            sSQL &= "AND A.STOCK<>0 "
        End If

        ' An item code narrows to that exact item. It is matched together with the group box, so
        ' the group box must hold the item's group.
        If Not txtKodeBarang.Text = "" Then
            sSQL = sSQL & "AND A.KLP='" & SqlText(txtKlpBarang.Text) & "' AND A.KODE='" & SqlText(txtKodeBarang.Text) & "' " & vbCrLf
        Else
            ' With only a group chosen, the filter takes every group whose INISIAL starts with the
            ' chosen group's INISIAL. For example, INISIAL "AB" also pulls in groups with "ABC".
            ' If the lookup finds no groups, no group filter is added.
            If Not txtKlpBarang.Text = "" Then
                Dim sInisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "INISIAL", "").ToString
                Dim dsData As New DataSet
                dsData = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(sInisial) & "%'")
                If dsData.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sSQL &= " AND A.KLP IN ( "
                    ' A comma is added after every code except the last, so codes X, Y and Z give
                    ' IN ( 'X','Y','Z').
                    For n As Integer = 0 To dsData.Tables("MKLPBARANG").Rows.Count - 1
                        sSQL = sSQL & "'" & SqlText(dsData.Tables("MKLPBARANG").Rows(n).Item("KODE").ToString()) & "'"
                        If Not n = dsData.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sSQL &= ","
                        End If
                    Next
                    sSQL &= ")"
                End If
            End If
        End If

        ExecuteSQL(sSQL)

        ' Report parameter names and values are passed as parallel arrays, so index 0 of each must
        ' stay paired.
        Dim sNamaField() As String = {"NamaPerusahaan"}
        Dim sIsiField() As String = {GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ShowReportRibbon(Application.StartupPath & "\Report\LMinimalStock.repx", "", sNamaField, sIsiField, "Print Laporan Minimal Stock", False,
                         True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Warehouses of TIPE '1' are hidden, and a null TIPE counts as '0'. The KODE column sits
        ' third, which is why sValues(2) is read.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                    If Not bValidFieldValue("MLOGIN_GD", "GD='" & "SG" & "' AND UID='" & SqlText(sUserName) & "'") Then
                        sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                    End If
                End If
            End If
        Else
            ' In multi-branch mode the list is limited to branch sToko only when bAdaToko is
            ' False.
            If bAdaToko = False Then
                sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Daftar Gudang", "Kode"}, True, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then txtGD.Text = sValues(2)
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the warehouse box runs the report straight away.
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            ' Same warehouse prompt as the button click, so changes must be made in both places.
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If Not sUserName.ToUpper = "ADMINISTRATOR" Then
                        If Not bValidFieldValue("MLOGIN_GD", "GD='" & "SG" & "' AND UID='" & SqlText(sUserName) & "'") Then
                            sSQL = sSQL & "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL = sSQL & "AND CABANG='" & SqlText(sToko) & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Daftar Gudang", "Kode"},
                          True, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then _
            txtGD.Text = sValues(2)
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Fires on every edit, so the name box clears while a partial or unknown code is typed.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' The SELECT is NAMA, KODE, INISIAL, so sValues(1) is the group code.
        If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"},
                      False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then _
        txtKlpBarang.Text = sValues(1)
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the item code rather than running the report.
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"},
                              False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then _
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The item name is looked up by group and code together, so it goes blank if the group box
        ' does not match.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", "")
    End Sub
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' sValues follows NAMA, PN, KLP, KODE. The group is set before the code so that the code's
        ' change handler looks up the name with the new group.
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"},
                      False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        ' Enter is deliberately ignored in the item code box.
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"},
                      False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
End Class
