' Loads and saves the multi-branch setting and its invoice-ordering choice, both stored as combo
' indexes in MSYSTEM. Saving writes both indexes, shows or hides BarButtonItem126 on frmUtama,
' then reads MULTI_CABANG back to reset the shared bMultiCabang, bAdaToko and sToko values before
' closing.
Imports DevExpress.XtraEditors

Public Class frmMultiCabang

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Close()
    End Sub

    Private Sub frmMultiCabang_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Stored values are used directly as combo indexes, so each must be a whole number within
        ' the item range.
        cboTipe.SelectedIndex = CInt(BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MULTI_CABANG", ""))
        cboUrutFaktur.SelectedIndex = CInt(BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "URUT_FAKTUR_CABANG", ""))

        ' When multi-branch is 0, the ordering combo is locked at index 0, as in
        ' cboTipe_SelectedIndexChanged.
        If CInt(BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MULTI_CABANG", "")) = 0 Then
            cboUrutFaktur.Enabled = False
            cboUrutFaktur.SelectedIndex = 0
        End If

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click

        BELREVEX.CELLULAR.sSQL = "UPDATE MSYSTEM SET MULTI_CABANG='" & cboTipe.SelectedIndex & "',URUT_FAKTUR_CABANG='" & cboUrutFaktur.SelectedIndex & "' "
        BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)

        If cboTipe.SelectedIndex = 0 Then
            frmUtama.BarButtonItem126.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        Else
            frmUtama.BarButtonItem126.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        End If

        ' The flags follow the value read back from MSYSTEM rather than cboTipe.
        If CType(BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "MULTI_CABANG", ""), Object).ToString = "1" Then
            bMultiCabang = True
            ' Doubling backslashes and quotes lets the user name sit inside the quoted UID
            ' literal.
            Dim sUserNameSql As String = sUserName.Replace("\", "\\").Replace("'", "''")
            ' A TIPE_USER of 0 or NULL gives branch 00; otherwise the user's CABANG is used,
            ' defaulting to 00.
            If CType(BELREVEX.CELLULAR.GetFieldValue("MLOGIN", "UID='" & sUserNameSql & "'", "IFNULL(TIPE_USER,'0')", ""), Object).ToString = "0" Then
                bAdaToko = True
                sToko = "00"
            Else
                bAdaToko = False
                sToko = CType(BELREVEX.CELLULAR.GetFieldValue("MLOGIN", "UID='" & sUserNameSql & "'", "IFNULL(CABANG,'00')", ""), Object).ToString
            End If
            ' ADMINISTRATOR, in any letter case, always gets branch 00.
            If sUserName.ToUpper = "ADMINISTRATOR" Then
                bAdaToko = True
                sToko = "00"
            End If
            BELREVEX.CELLULAR.ExecuteSQL("UPDATE MSYSTEM SET MLOGIN_GD='1'")
        Else
            bMultiCabang = False
            bAdaToko = False
            sToko = "00"
        End If

        Close()
    End Sub

    Private Sub cboTipe_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboTipe.SelectedIndexChanged
        If cboTipe.SelectedIndex = 0 Then
            cboUrutFaktur.Enabled = False
            cboUrutFaktur.SelectedIndex = 0
        Else
            cboUrutFaktur.Enabled = True
        End If
    End Sub
End Class
