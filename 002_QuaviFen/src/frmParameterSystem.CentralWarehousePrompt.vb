' Fills txtGD_Pusat from a ShowPrompt lookup over MGUDANG rows whose TIPE is '0', run when the
' box's button is clicked.
Partial Public Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub txtGD_Pusat_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_Pusat.ButtonClick
        ' The text box is overwritten with sValues(0) only when ShowPrompt returns True; otherwise
        ' its earlier text is kept.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA FROM MGUDANG WHERE TIPE='0'", "MGUDANG", New String() {"Kode", "Daftar Gudang"}, False, New String() {"KODE"}, New Integer() {100, 230}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtGD_Pusat.Text = sValues(0)
    End Sub
End Class
