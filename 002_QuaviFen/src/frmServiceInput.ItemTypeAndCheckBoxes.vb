' Handles item lookup for the item-type box and two check boxes that control other inputs on the
' service form. Pressing Enter or F1 in txtTipeBarang builds a stock query into the shared
' BELREVEX.CELLULAR.sSQL string and passes it to ShowPrompt. When a row is chosen, the first entry
' of sValues goes into the box. CheckEdit12 clears CheckEdit3 through CheckEdit11 and locks or
' unlocks them as a group, and CheckEdit13 decides whether txtLain2 can be edited.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Partial Public Class frmServiceInput
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter opens the prompt only when the box is editable and empty, so an existing entry is
    ''' never replaced by that key. F1 ignores the text and checks only that the first editor button
    ''' is visible. Both paths write the first returned value into the box.
    ''' </summary>
    Private Sub txtTipeBarang_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtTipeBarang.Properties.ReadOnly = True Then Exit Sub
            If txtTipeBarang.Text = "" Then
                ' When sToko equals sTokoPusat, stock is summed across all branches with no CABANG
                ' column. Otherwise the shop name is added as a literal CABANG and only that
                ' branch's stock is joined. Backslashes and single quotes in the name are
                ' doubled so it stays inside the MySQL string literal.
                BELREVEX.CELLULAR.sSQL = "SELECT * FROM (" &
                "SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.JUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
                            IIf(sToko = sTokoPusat, "", ",'" & sToko.Replace("\", "\\").Replace("'", "''") & "' AS CABANG") &
                            " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP" &
                            " AND A.KODE=B.KODE" & IIf(sToko = sTokoPusat, "", " AND B.CABANG='" & sToko.Replace("\", "\\").Replace("'", "''") & "'") & " WHERE A.TRACKING='1'" &
                            " GROUP BY A.NAMA,A.PN,A.TRACKING,A.JUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" &
                            IIf(sToko = sTokoPusat, "", ",B.CABANG") &
                            ") TBA "
                ' The header, width and visibility arrays follow the query's column order: NAMA,
                ' PN, TRACKING, PERSEDIAAN, JUAL, MIN_JUAL, KODE, KLP, SATUAN, CABANG. KODE, KLP
                ' and SATUAN get width 0 and are hidden. The Toko column is shown only when sToko
                ' differs from sTokoPusat, which is the only case where CABANG is selected.
                If ShowPrompt("Prompt Barang", BELREVEX.CELLULAR.sSQL, "MBARANG", {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False, {"NAMA"},
                              {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, {True, False, True, True, True, True, False, False, False, IIf(sToko = sTokoPusat, False, True)}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtTipeBarang.Text = sValues(0)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 depends on the button's visibility rather than on ReadOnly, so a read-only box
            ' whose button is visible still opens the prompt.
            If txtTipeBarang.Properties.Buttons(0).Visible = False Then Exit Sub
            ' This query is the same as the one in the Enter branch. A change to one should be
            ' copied to the other so that both keys list the same items.
            BELREVEX.CELLULAR.sSQL = "SELECT * FROM (" &
                "SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.JUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
                       IIf(sToko = sTokoPusat, "", ",'" & sToko.Replace("\", "\\").Replace("'", "''") & "' AS CABANG") &
                       " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP" &
                       " AND A.KODE=B.KODE" & IIf(sToko = sTokoPusat, "", " AND B.CABANG='" & sToko.Replace("\", "\\").Replace("'", "''") & "'") & " WHERE A.TRACKING='1'" &
                       " GROUP BY A.NAMA,A.PN,A.TRACKING,A.JUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" &
                       IIf(sToko = sTokoPusat, "", ",B.CABANG") &
                       ") TBA "
            If ShowPrompt("Prompt Barang", BELREVEX.CELLULAR.sSQL, "MBARANG", {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False, {"NAMA"},
                          {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, {True, False, True, True, True, True, False, False, False, IIf(sToko = sTokoPusat, False, True)}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then txtTipeBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' CheckEdit12 works as an exclusive choice over CheckEdit3 to CheckEdit11. Checking it clears
    ''' and disables that group. Unchecking it clears the group again and re-enables it, so the
    ''' group is left unchecked in both cases.
    ''' </summary>
    Private Sub CheckEdit12_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckEdit12.CheckedChanged
        If CheckEdit12.Checked = True Then
            CheckEdit3.Checked = False
            CheckEdit4.Checked = False
            CheckEdit5.Checked = False
            CheckEdit6.Checked = False
            CheckEdit7.Checked = False
            CheckEdit8.Checked = False
            CheckEdit9.Checked = False
            CheckEdit10.Checked = False
            CheckEdit11.Checked = False
            CheckEdit3.Enabled = False
            CheckEdit4.Enabled = False
            CheckEdit5.Enabled = False
            CheckEdit6.Enabled = False
            CheckEdit7.Enabled = False
            CheckEdit8.Enabled = False
            CheckEdit9.Enabled = False
            CheckEdit10.Enabled = False
            CheckEdit11.Enabled = False
        Else
            ' Clearing before re-enabling means no earlier selection comes back when CheckEdit12
            ' is turned off, even if the group was checked from code while it was disabled.
            CheckEdit3.Checked = False
            CheckEdit4.Checked = False
            CheckEdit5.Checked = False
            CheckEdit6.Checked = False
            CheckEdit7.Checked = False
            CheckEdit8.Checked = False
            CheckEdit9.Checked = False
            CheckEdit10.Checked = False
            CheckEdit11.Checked = False
            CheckEdit3.Enabled = True
            CheckEdit4.Enabled = True
            CheckEdit5.Enabled = True
            CheckEdit6.Enabled = True
            CheckEdit7.Enabled = True
            CheckEdit8.Enabled = True
            CheckEdit9.Enabled = True
            CheckEdit10.Enabled = True
            CheckEdit11.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' txtLain2 follows CheckEdit13. Unchecking locks the box and empties it, so no old value stays
    ''' behind while the option is off. Checking only unlocks the box and leaves its text as it is.
    ''' </summary>
    Private Sub CheckEdit13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckEdit13.CheckedChanged
        If CheckEdit13.Checked = False Then
            txtLain2.Properties.ReadOnly = True
            txtLain2.Text = ""
        Else
            txtLain2.Properties.ReadOnly = False
        End If
    End Sub

End Class
