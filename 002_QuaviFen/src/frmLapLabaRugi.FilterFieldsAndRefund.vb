' Manages the filter fields of the profit-and-loss report form and recalculates refund adjustments
' on its report table. Enter moves focus from field to field, and the chain ends in a
' SimpleButton1 click. F1 or an edit button opens a ShowPrompt lookup over a master table, and
' after a True return the chosen row is read from sValues in the order of the SELECT list. Each
' EditValueChanged handler re-queries its master table to fill the matching name box.
' ProsesHitungUlangRefund reuses the shared sSQL string for every query it runs, walking
' LTRLABARUGI serial numbers and rewriting their cost, price and profit columns.
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Math
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmLapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Enter opens the item prompt only when the code is empty or is not found under the current
    ''' group; a valid code just moves focus on. F1 always opens the prompt. The prompt query is
    ''' narrowed to the group only when txtKlpBarang has text, so an empty group lists every item.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' VB's Or does not short-circuit, so bValidFieldValue is queried even when the code
            ' box is empty; OrElse would skip that call.
            If txtKodeBarang.Text = "" Or bValidFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'") = False Then
                Dim s As String = "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "") & " "
                If ShowPrompt("Prompt Barang", s, _
                              "MBARANG", _
                               New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                                New Integer() {230, 150, 100, 120}, _
                                New Boolean() {True, True, True, True}, _
                                ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    ' The group is written before the code because setting each box fires its
                    ' EditValueChanged handler, and txtKodeBarang_EditValueChanged looks up the
                    ' name using both boxes. The explicit name assignment that follows then sets
                    ' the name directly from the chosen row.
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                ' The code exists in MBARANG under this group, so no prompt is needed and entry
                ' continues at the serial-number combo.
                cboSN.Focus()
            End If
        ElseIf (e.KeyCode = Keys.F1) Then
            Dim s As String = "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "") & " "
            If ShowPrompt("Prompt Barang", s, _
                              "MBARANG", _
                               New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                                New Integer() {230, 150, 100, 120}, _
                                New Boolean() {True, True, True, True}, _
                                ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter on the serial-number combo only advances focus; the combo's value is not checked here.
    ''' </summary>
    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboTipe.Focus()
        End If
    End Sub
    ''' <summary>
    ''' bAdaToko decides whether the branch field is part of the Enter chain. Without it, Enter here
    ''' runs the report button straight away, and the branch filter is never reached by keyboard.
    ''' </summary>
    Private Sub cboTipe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTipe.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' sValues(1) is KODE from "NAMA,KODE,AL1". Writing it into txtToko fires
    ''' txtToko_EditValueChanged, which fills txtNamaToko.
    ''' </summary>
    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        Dim s As String = "SELECT NAMA,KODE,AL1 FROM MCABANG"
        If ShowPrompt("Prompt Cabang", s, _
                     "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                       New Integer() {200, 100, 200}, _
                       New Boolean() {True, True, True}, _
                       ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub
    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim s As String = "SELECT NAMA,KODE,AL1 FROM MCABANG"
            If ShowPrompt("Prompt Cabang", s, _
                         "MCABANG", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                           New Integer() {200, 100, 200}, _
                           New Boolean() {True, True, True}, _
                           ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf (e.KeyCode = Keys.Enter) Then
            ' An empty branch box opens the prompt instead of running the report. Any non-empty
            ' text triggers SimpleButton1 without checking that the code exists in MCABANG.
            If txtToko.Text = "" Then
                Dim s As String = "SELECT NAMA,KODE,AL1 FROM MCABANG"
                If ShowPrompt("Prompt Cabang", s, _
                             "MCABANG", _
                              New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                               New Integer() {200, 100, 200}, _
                               New Boolean() {True, True, True}, _
                               ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on every edit, so each typed character issues one MSALESMAN query. A code that matches
    ''' no row gets the fallback value passed as the last argument.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(sender As Object, e As EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = CStr(GetFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(txtSalesman.Text) & "'", "NAMA", ""))
    End Sub
    ''' <summary>
    ''' Shares the MPELANGGAN lookup pattern with txtPelanggan_s; each of the two boxes fills only
    ''' its own name box.
    ''' </summary>
    Private Sub txtPelanggan_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtPelanggan_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' A change of group also changes which items txtKodeBarang resolves against. This handler
    ''' refreshes only the group's own name, not txtNamaBarang.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & MySqlHelper.EscapeString(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' sValues(0) is PN here, because this prompt's SELECT list starts with PN rather than NAMA.
    ''' </summary>
    Private Sub txtPN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        Dim s As String = "SELECT PN,KLP,KODE FROM MBARANG"
        If ShowPrompt("Prompt PN", s, _
                     "MBARANG", _
                      New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
                       New Integer() {200, 100, 120}, _
                       New Boolean() {True, True, True}, _
                       ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from the first PN box to the second, which in turn hands focus to the item-group
    ''' box.
    ''' </summary>
    Private Sub txtPN_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            Dim s As String = "SELECT PN,KLP,KODE FROM MBARANG"
            If ShowPrompt("Prompt PN", s, _
                         "MBARANG", _
                          New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
                           New Integer() {200, 100, 120}, _
                           New Boolean() {True, True, True}, _
                           ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtPN_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        Dim s As String = "SELECT PN,KLP,KODE FROM MBARANG"
        If ShowPrompt("Prompt PN", s, _
                      "MBARANG", _
                       New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
                        New Integer() {200, 100, 120}, _
                        New Boolean() {True, True, True}, _
                        ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub
    ''' <summary>
    ''' Enter leads from the PN pair into the item group, and from there into the item code and the
    ''' serial number.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            Dim s As String = "SELECT PN,KLP,KODE FROM MBARANG"
            If ShowPrompt("Prompt PN", s, _
                          "MBARANG", _
                           New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, _
                            New Integer() {200, 100, 120}, _
                            New Boolean() {True, True, True}, _
                            ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub ProsesHitungUlangRefund()
        Try
            ' The progress form is shown before the first query and closed in both the normal path
            ' and the Catch.
            frmProgress.Show()
            sSQL = "SELECT SN FROM LTRLABARUGI WHERE TRACKING='1'"
            Dim myDataset As New DataSet
            myDataset = GetDataSet("SN", sSQL)
            If myDataset.Tables("SN").Rows.Count > 0 Then
                frmProgress.Text = "Please wait..."
                frmProgress.lblInfo.Text = "Hitung Ulang Refund :"
                ' The bar's maximum equals the number of serial numbers, and PerformStep advances
                ' it once per serial number, so it fills exactly at the end.
                frmProgress.PB.Properties.Maximum = myDataset.Tables("SN").Rows.Count
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Step = 1
                For xx As Integer = 0 To myDataset.Tables("SN").Rows.Count - 1
                    'Get tgl beli terupdate
                    Dim sTglInPos As String = ""
                    ' ORDER BY INPOS DESC with LIMIT 1 picks the most recent purchase line
                    ' carrying this serial number. Only refunds newer than that purchase are
                    ' counted, so refunds tied to an earlier purchase of the same unit are
                    ' ignored.
                    sSQL = "SELECT C.INPOS FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(myDataset.Tables("SN").Rows(xx)("SN").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim MyData As New DataSet
                    MyData = GetDataSet("TGL", sSQL)
                    If MyData.Tables("TGL").Rows.Count > 0 Then
                        sTglInPos = MyData.Tables("TGL").Rows(0)("INPOS").ToString
                    End If

                    'Get Total refund
                    Dim DblTotalRefund As Double = 0
                    Dim MyDataset1 As New DataSet
                    ' IFNULL turns the SUM of an empty match into 0, so the query always returns
                    ' one row. The Rows.Count check and the default of 0 therefore guard only
                    ' against a failed query shape.
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDBELIB B INNER JOIN TREFUNDBELIC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(myDataset.Tables("SN").Rows(xx)("SN").ToString) & "' AND C.INPOS>'" & MySqlHelper.EscapeString(sTglInPos) & "' "
                    MyDataset1 = GetDataSet("BELI", sSQL)
                    If MyDataset1.Tables("BELI").Rows.Count > 0 Then
                        ' The sum of HARGA_LAMA-HARGA over those refunds is applied to this serial
                        ' number.
                        DblTotalRefund = MyDataset1.Tables("BELI").Rows(0)("TOTAL")
                    End If
                    'Update Refund Harga Beli
                    sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN-" & DblTotalRefund.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & MySqlHelper.EscapeString(myDataset.Tables("SN").Rows(xx)("SN").ToString) & "' "
                    ' The amount is formatted with InvariantCulture so the SQL always gets a dot
                    ' decimal, for example "150.5" rather than "150,5". The update subtracts from
                    ' the stored HPP_SN rather than recomputing it from a base, so the result is
                    ' correct only if HPP_SN still holds the unadjusted cost.
                    ExecuteSQL(sSQL)

                    'Get tgl jual terupdate
                    Dim sTglInPosJual As String = ""
                    ' Same latest-date lookup as the purchase side, but over the sales tables, so
                    ' sale refunds are measured against the most recent sale of this unit.
                    sSQL = "SELECT C.INPOS FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(myDataset.Tables("SN").Rows(xx)("SN").ToString) & "' ORDER BY C.INPOS DESC LIMIT 1"
                    Dim MyData1 As New DataSet
                    MyData1 = GetDataSet("TGL", sSQL)
                    If MyData1.Tables("TGL").Rows.Count > 0 Then
                        sTglInPosJual = MyData1.Tables("TGL").Rows(0)("INPOS").ToString
                    End If

                    'Get Total refund
                    Dim DblTotalRefundJual As Double = 0
                    Dim MyDataset2 As New DataSet
                    sSQL = "SELECT IFNULL(SUM(B.HARGA_LAMA-B.HARGA),0) AS TOTAL FROM TREFUNDJUALB B INNER JOIN TREFUNDJUALC C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(myDataset.Tables("SN").Rows(xx)("SN").ToString) & "' AND C.INPOS>'" & MySqlHelper.EscapeString(sTglInPosJual) & "' "
                    MyDataset2 = GetDataSet("JUAL", sSQL)
                    If MyDataset2.Tables("JUAL").Rows.Count > 0 Then
                        DblTotalRefundJual = MyDataset2.Tables("JUAL").Rows(0)("TOTAL")
                    End If
                    'Update Refund Harga Jual
                    sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN-" & DblTotalRefundJual.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & MySqlHelper.EscapeString(myDataset.Tables("SN").Rows(xx)("SN").ToString) & "' "
                    ' Mirrors the purchase update: the summed price reductions on refunded sales
                    ' lower HARGA_SN for every LTRLABARUGI row with this serial number.
                    ExecuteSQL(sSQL)

                    'Update LR Sn
                    sSQL = "UPDATE LTRLABARUGI SET LABA_RUGI=HARGA_SN-HPP_SN WHERE SN='" & MySqlHelper.EscapeString(myDataset.Tables("SN").Rows(xx)("SN").ToString) & "' "
                    ' Must run after both adjustments above, because it reads the already-reduced
                    ' HARGA_SN and HPP_SN.
                    ExecuteSQL(sSQL)

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
            End If
            frmProgress.Close()
        Catch ex As Exception
            ' Each statement runs separately through ExecuteSQL. Updates already applied to
            ' earlier serial numbers remain when a later one throws, and the loop stops at the
            ' failing serial number.
            frmProgress.Close()
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Checking the exclusion box clears and locks txtRef_s, and unchecking clears and unlocks it.
    ''' Either way the old reference text is discarded.
    ''' </summary>
    Private Sub chkKecuali_CheckedChanged(sender As Object, e As EventArgs) Handles chkKecuali.CheckedChanged
        If chkKecuali.Checked = True Then
            txtRef_s.Text = ""
            txtRef_s.Enabled = False
        Else
            txtRef_s.Text = ""
            txtRef_s.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The lookup is keyed by group and code together, so the same code under another group
    ''' resolves to a different name, and changing only the group leaves this name stale until the
    ''' code is edited.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & MySqlHelper.EscapeString(txtKlpBarang.Text) & "' AND KODE='" & MySqlHelper.EscapeString(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub PanelControl2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelControl2.Paint

    End Sub
    Private Sub cboNilaiLR_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNilaiLR.SelectedIndexChanged

    End Sub
End Class
