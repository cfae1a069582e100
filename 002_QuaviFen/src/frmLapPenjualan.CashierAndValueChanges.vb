' Drives input fields of a form: a cashier box enabled only while CheckEdit1 is ticked, an F1
' lookup over MLOGIN that fills it, and an item-code box whose name is looked up in MBARANG. The
' handlers share no state beyond the form's controls.
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports QuaviFen.ModuleProject.eJTrans
Partial Public Class frmLapPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

	Private Sub txtKasir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKasir.KeyDown
		If (e.KeyCode = Keys.Enter) Then
		ElseIf (e.KeyCode = Keys.F1) Then
            ' F1 lists NAMA, UID and LVL from MLOGIN, and the box changes only when ShowPrompt
            ' returns True; Enter does nothing.
            If ShowPrompt("Prompt Kasir", "SELECT NAMA,UID,LVL FROM MLOGIN", "MLOGIN", New String() {"Nama", "Kode", "Level"}, False, New String() {"NAMA"}, New Integer() {250, 250, 250}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                ' Takes the second entry of sValues, which is UID's position in the query's column
                ' order.
                txtKasir.Text = sValues(1)
            End If
		End If
	End Sub

	Private Sub CheckEdit1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckEdit1.CheckedChanged
		txtKasir.Enabled = CheckEdit1.Checked
	End Sub

    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The name is matched on both group and code, each escaped by doubling backslashes and
        ' single quotes, so O'Neil becomes O''Neil in the filter.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & Replace(Replace(txtKlpBarang.Text, "\", "\\"), "'", "''") & "' AND KODE='" & Replace(Replace(txtKodeBarang.Text, "\", "\\"), "'", "''") & "'", "NAMA", "")
    End Sub

    Private Sub txtFaktur_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur_d.EditValueChanged

    End Sub
End Class
