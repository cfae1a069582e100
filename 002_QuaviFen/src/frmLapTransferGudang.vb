' Collects filters for a warehouse transfer report, checks that the user may use the chosen source
' and destination warehouses, and opens the report with a filter built from the inputs. The print
' button builds a criteria-style filter with FilterText for the report. When serial numbers are
' chosen, CreateSN first builds a separate SQL WHERE clause with SqlText and runs a stored
' procedure for each matching nota. Lookup prompts fill the text boxes from sValues, whose index
' follows the column order of each prompt's SELECT, and EditValueChanged handlers fill the name
' boxes. Pressing Enter moves focus through the fields in a fixed order that ends at the print
' button.
Imports BELREVEX
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports QuaviFen.ModulGlobal

Public Class frmLapTransferGudang

#Region "SimpleButton"
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Source warehouse check. It is skipped when bMultiCabang is set, when the MSYSTEM setting
        ' MLOGIN_GD is not "0", or for ADMINISTRATOR in any letter case. Otherwise the user needs
        ' either a MLOGIN_GD row for this warehouse or a row with GD 'SG'. If the check fails, the
        ' report is not opened and focus returns to the field.
        If txtGD_dr.Text <> "" Then
            If Not bMultiCabang Then
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not CELLULAR.bValidFieldValue("MLOGIN_GD", "UID='" + SqlText(sUserName) + "' AND GD='" + SqlText(txtGD_dr.Text) + "'") Then
                            If Not CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='" + "SG" + "' AND UID='" + SqlText(sUserName) + "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" + sUserName + "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_dr.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' Same check as above, applied to the destination warehouse.
        If txtGD_ke.Text <> "" Then
            If Not bMultiCabang Then
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not CELLULAR.bValidFieldValue("MLOGIN_GD", "UID='" + SqlText(sUserName) + "' AND GD='" + SqlText(txtGD_ke.Text) + "'") Then
                            If Not CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='" + "SG" + "' AND UID='" + SqlText(sUserName) + "'") Then
                                MsgBox("Gudang tidak terdaftar untuk user '" + sUserName + "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD_ke.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Dim sTmp As String = ""
        ' The end date carries 23:59:59 so that transfers made during the last selected day still
        ' fall inside the range. The start date has no time, so it counts from midnight.
        sTmp = sTmp + "[TGL] Between(#" + Format(dtTgl_d.DateTime, "yyyy-MM-dd") + "#, #" + Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") + "#) "
        ' Nota filter: only a start number gives an equality test, and both empty adds nothing.
        ' Every other case uses Between, so a lone end number N becomes Between ('', N), which
        ' keeps all notas up to N.
        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            sTmp = sTmp + "AND [NO_NOTA]='" + FilterText(txtFaktur_d.Text) + "' "
        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
        Else
            sTmp = sTmp + "AND [NO_NOTA] Between ('" + FilterText(txtFaktur_d.Text) + "','" + FilterText(txtFaktur_s.Text) + "') "
        End If
        If txtGD_dr.Text <> "" Then
            sTmp = sTmp + " AND [DR_GD]='" + FilterText(txtGD_dr.Text) + "' "
        End If
        If txtGD_ke.Text <> "" Then
            sTmp = sTmp + " AND [KE_GD]='" + FilterText(txtGD_ke.Text) + "' "
        End If
        ' With neither warehouse entered, a restricted user sees only transfers whose source
        ' warehouse is in their MLOGIN_GD list. For codes A and B this appends "AND ([DR_GD]='A'
        ' OR [DR_GD]='B') ". A user with no rows gets no extra condition.
        If txtGD_dr.Text = "" And txtGD_ke.Text = "" Then
            If Not bMultiCabang Then
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='" + "SG" + "' AND UID='" + SqlText(sUserName) + "'") Then
                            Dim ds As DataSet = CELLULAR.GetDataSet("GD", "SELECT GD FROM MLOGIN_GD WHERE UID='" + SqlText(sUserName) + "'")
                            If ds.Tables("GD").Rows.Count > 0 Then
                                sTmp += "AND ("
                                For i As Integer = 0 To ds.Tables("GD").Rows.Count - 1
                                    sTmp = sTmp + "[DR_GD]='" + ds.Tables("GD").Rows(i).Item("GD").ToString + "'"
                                    If i <> ds.Tables("GD").Rows.Count - 1 Then
                                        sTmp += " OR "
                                    End If
                                Next
                                sTmp += ") "
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' The branch filter applies only when branches are enabled and a branch code has been
        ' entered.
        If bAdaToko And txtToko.Text <> "" Then sTmp += " AND [CABANG]='" + FilterText(txtToko.Text) + "' "
        ' PN filter: a '%' in the first box always gives LIKE and ignores the second box.
        ' Otherwise, one value gives equality and two values give BETWEEN. A lone second value
        ' gives BETWEEN ('', value).
        If txtPN.Text <> "" And txtPN_s.Text = "" Then
            If txtPN.Text.Contains("%") Then
                sTmp = sTmp + " AND [PN] LIKE '" + FilterText(txtPN.Text) + "' "
            Else
                sTmp = sTmp + " AND [PN]='" + FilterText(txtPN.Text) + "' "
            End If
        ElseIf txtPN.Text = "" And txtPN_s.Text = "" Then
        Else
            If txtPN.Text.Contains("%") Then
                sTmp = sTmp + " AND [PN] LIKE '" + FilterText(txtPN.Text) + "' "
            Else
                sTmp = sTmp + " AND [PN] BETWEEN ('" + FilterText(txtPN.Text) + "','" + FilterText(txtPN_s.Text) + "') "
            End If
        End If
        ' An item code is matched together with its group, because the code alone is not used as
        ' the key here. The item filter is applied in addition to any PN filter.
        If txtKodeBarang.Text <> "" Then
            sTmp += " AND [KLP]='" + FilterText(txtKlpBarang.Text) + "' AND [KODE]='" + FilterText(txtKodeBarang.Text) + "' "
        Else
            If txtKlpBarang.Text <> "" Then
                ' With only a group entered, the group's INISIAL is looked up. Every group whose
                ' INISIAL starts with it is then included. For example, INISIAL AB also takes in
                ' groups AB1 and ABX. A group with no INISIAL, or one not in the master, matches
                ' only its own code.
                Dim sInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" + SqlText(txtKlpBarang.Text) + "'", "INISIAL", "").ToString
                Dim dsKlpBrg As New DataSet
                dsKlpBrg = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" + sInisial + "%'")
                If sInisial <> "" AndAlso dsKlpBrg.Tables("MKLPBARANG").Rows.Count > 0 Then
                    sTmp += " AND [KLP] IN ( "
                    ' The group codes are joined with commas, so groups K1 and K2 give " AND [KLP]
                    ' IN ( 'K1','K2')".
                    For i As Integer = 0 To dsKlpBrg.Tables("MKLPBARANG").Rows.Count - 1
                        sTmp = sTmp + "'" & dsKlpBrg.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                        If i <> dsKlpBrg.Tables("MKLPBARANG").Rows.Count - 1 Then
                            sTmp += ","
                        End If
                    Next
                    sTmp += ")"
                Else
                    sTmp += " AND [KLP]='" + FilterText(txtKlpBarang.Text) + "' "
                End If
            End If
        End If
        ' CreateSN runs before the report opens, so the serial-number data exists when the report
        ' reads it. CreateSN reports its own errors and returns, so a failure there does not stop
        ' the report.
        If cboSN.SelectedIndex = 1 Then
            CreateSN()
        End If
        ' Both arrays are paired by position: RangeTgl gets the dd/MM/yyyy date range and
        ' NamaPerusahaan gets the company name from MSYSTEM.
        Dim sArrayFieldName As String() = {"RangeTgl", "NamaPerusahaan"}
        Dim sArrayValueFieldName As String() = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") + " - " + Format(dtTgl_s.DateTime, "dd/MM/yyyy"), CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout file is LTransferGudang.repx when bHideHPP is true and LTransferGudangTH.repx
        ' otherwise. The flag passed after the title is true whenever cboSN is not at index 0.
        ShowReportRibbon(Application.StartupPath + "\Report\LTransferGudang" & IIf(bHideHPP, "", "TH") & ".repx", sTmp, sArrayFieldName, sArrayValueFieldName, "Print Laporan Transfer Gudang", False, IIf(cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    ''' <summary>
    ''' Generates serial-number data for every nota matching the form's filters by calling
    ''' sp_createSNTRANSFERGUDANG once per nota. Its filter differs from the report filter. It has
    ''' no branch filter and no per-user warehouse restriction. Its PN filter and its group/item
    ''' filter exclude each other: the group/item filter applies only when PN is empty.
    ''' </summary>
    Private Sub CreateSN()
        Try
            Dim sTmp As String = ""
            ' DATE(TGL) drops the time part, so comparing against plain dates already includes the
            ' whole end day without a 23:59:59 suffix.
            sTmp = sTmp + "WHERE DATE(TGL) Between '" + Format(dtTgl_d.DateTime, "yyyy/MM/dd") + "' AND '" + Format(dtTgl_s.DateTime, "yyyy/MM/dd") + "' "
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sTmp = sTmp + "AND NO_NOTA='" + SqlText(txtFaktur_d.Text) + "' "
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            Else
                ' This is a plain SQL BETWEEN ... AND ..., not the report's Between(...) form.
                ' Values pass through SqlText instead of FilterText.
                sTmp = sTmp + "AND NO_NOTA Between '" + SqlText(txtFaktur_d.Text) + "' AND '" + SqlText(txtFaktur_s.Text) + "' "
            End If
            If txtGD_dr.Text <> "" Then
                sTmp = sTmp + " AND DR_GD='" + SqlText(txtGD_dr.Text) + "' "
            End If
            If txtGD_ke.Text <> "" Then
                sTmp = sTmp + " AND KE_GD='" + SqlText(txtGD_ke.Text) + "' "
            End If
            If txtPN.Text <> "" Then
                ' The '%' test comes first, so a wildcard in the first PN box gives LIKE even when
                ' the second box is filled.
                If txtPN.Text.Contains("%") Then
                    sTmp = sTmp + " AND PN LIKE '" + SqlText(txtPN.Text) + "' "
                ElseIf txtPN_s.Text = "" Then
                    sTmp = sTmp + " AND PN='" + SqlText(txtPN.Text) + "' "
                Else
                    sTmp = sTmp + " AND PN BETWEEN '" + SqlText(txtPN.Text) + "' AND '" + SqlText(txtPN_s.Text) + "' "
                End If
            Else
                If txtKodeBarang.Text <> "" Then
                    sTmp += " AND KLP='" + SqlText(txtKlpBarang.Text) + "' AND KODE='" + SqlText(txtKodeBarang.Text) + "' "
                Else
                    If txtKlpBarang.Text <> "" Then
                        Dim sInisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" + SqlText(txtKlpBarang.Text) + "'", "INISIAL", "").ToString
                        Dim dsKlpBrg As New DataSet
                        dsKlpBrg = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" + sInisial + "%'")
                        If sInisial <> "" AndAlso dsKlpBrg.Tables("MKLPBARANG").Rows.Count > 0 Then
                            sTmp += " AND KLP IN ( "
                            For i As Integer = 0 To dsKlpBrg.Tables("MKLPBARANG").Rows.Count - 1
                                sTmp = sTmp + "'" & dsKlpBrg.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                                If i <> dsKlpBrg.Tables("MKLPBARANG").Rows.Count - 1 Then
                                    sTmp += ","
                                End If
                            Next
                            sTmp += ")"
                        Else
                            sTmp += " AND KLP='" + SqlText(txtKlpBarang.Text) + "' "
                        End If
                    End If
                End If
            End If
            Dim dS As New DataSet
            ' GROUP BY NO_NOTA returns each nota once, even when it has many item lines, so the
            ' procedure runs once per nota.
            CELLULAR.sSQL = "SELECT NO_NOTA FROM qry_ftransgudang " + sTmp + " GROUP BY NO_NOTA"
            dS = CELLULAR.GetDataSet("BELI", CELLULAR.sSQL)
            If dS.Tables("BELI").Rows.Count > 0 Then
                For i As Integer = 0 To dS.Tables("BELI").Rows.Count - 1
                    ' The calls run one after another. An exception jumps straight to the Catch,
                    ' so any notas after the failing one are not processed.
                    CELLULAR.ExecuteSQL("call sp_createSNTRANSFERGUDANG('" + dS.Tables("BELI").Rows(i).Item("NO_NOTA").ToString + "','N')")
                Next
            End If
        Catch ex As Exception
            ' Errors are shown and swallowed so the caller can carry on and open the report.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Perhatian")
        End Try
    End Sub
    Private Sub frmLapTransferGudang_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form from any field, assuming the form receives key events before its
        ' controls.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapTransferGudang_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Button images are taken from the main form's image list, by index.
        Me.SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton1.ImageIndex = 5

        Me.SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to now.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch controls are hidden first and shown again only when branches are enabled.
        lblToko.Visible = False : txtToko.Visible = False : txtNamaToko.Visible = False
        If ModulGlobal.bAdaToko Then
            lblToko.Visible = True : txtToko.Visible = True : txtNamaToko.Visible = True
        End If

        txtFaktur_d.Focus()
    End Sub

    Private Sub frmLapTransferGudang_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

#End Region

#Region "TEXTEDIT"

    Private Sub txtFaktur_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When branches are enabled, the nota list is limited to the current branch sToko, and the
        ' fifth argument becomes true. sValues(0) is NO_NOTA, the first selected column.
        If ModulGlobal.ShowPrompt("Prompt Faktur", "SELECT NO_NOTA,REF,TGL,KET FROM TTRANSFERGUDANGA " & IIf(Not bAdaToko, "", "WHERE TOKO='" + SqlText(sToko) + "' "), "TTRANSFERGUDANGA", New String() {"No. Nota", "Ref", "Tanggal", "Keterangan"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        ' Enter moves focus to the end nota field. F1 opens the same lookup as the button.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Faktur", "SELECT NO_NOTA,REF,TGL,KET FROM TTRANSFERGUDANGA " & IIf(Not bAdaToko, "", "WHERE TOKO='" + SqlText(sToko) + "' "), "TTRANSFERGUDANGA", New String() {"No. Nota", "Ref", "Tanggal", "Keterangan"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Faktur", "SELECT NO_NOTA,REF,TGL,KET FROM TTRANSFERGUDANGA " & IIf(Not bAdaToko, "", "WHERE TOKO='" + SqlText(sToko) + "' "), "TTRANSFERGUDANGA", New String() {"No. Nota", "Ref", "Tanggal", "Keterangan"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        ' Enter moves on to the start date.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Faktur", "SELECT NO_NOTA,REF,TGL,KET FROM TTRANSFERGUDANGA " & IIf(Not bAdaToko, "", "WHERE TOKO='" + SqlText(sToko) + "' "), "TTRANSFERGUDANGA", New String() {"No. Nota", "Ref", "Tanggal", "Keterangan"}, IIf(Not bAdaToko, False, True), New String() {"TGL DESC", "NO_NOTA DESC"}, New Integer() {150, 100, 100, 200}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter after the end date moves to the source warehouse.
            txtGD_dr.Focus()
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_dr.ButtonClick
        ' Warehouses with TIPE '1' are excluded, and a NULL TIPE counts as '0'. For restricted
        ' users in single-branch mode, the list is narrowed to their MLOGIN_GD warehouses, under
        ' the same conditions the print button checks. In multi-branch mode without branches
        ' enabled, the list is narrowed to sToko. sValues(2) is KODE, the third column.
        CELLULAR.sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='" + "SG" + "' AND UID='" + SqlText(sUserName) + "'") Then
                        CELLULAR.sSQL = CELLULAR.sSQL + "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + SqlText(sUserName) + "')"
                    End If
                End If
            End If
        Else
            If Not bAdaToko Then
                CELLULAR.sSQL = CELLULAR.sSQL + "AND CABANG='" + SqlText(sToko) + "' "
            End If
        End If
        If ModulGlobal.ShowPrompt("Prompt Gudang", CELLULAR.sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD_dr.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the destination warehouse. F1 builds the same lookup query as the button
    ''' handler.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_dr.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtGD_ke.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CELLULAR.sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='" + "SG" + "' AND UID='" + SqlText(sUserName) + "'") Then
                            CELLULAR.sSQL = CELLULAR.sSQL + "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + SqlText(sUserName) + "')"
                        End If
                    End If
                End If
            Else
                If Not bAdaToko Then
                    CELLULAR.sSQL = CELLULAR.sSQL + "AND CABANG='" + SqlText(sToko) + "' "
                End If
            End If
            If ModulGlobal.ShowPrompt("Prompt Gudang", CELLULAR.sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD_dr.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtGD_ke_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_ke.EditValueChanged
        ' Runs on every edit, so the name follows each keystroke. A code not in MGUDANG shows
        ' whatever GetFieldValue returns for its "" fallback.
        txtNamaGD_ke.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" + SqlText(txtGD_ke.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtGD_ke_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD_ke.ButtonClick
        CELLULAR.sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If Not bMultiCabang Then
            If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If Not CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='" + "SG" + "' AND UID='" + SqlText(sUserName) + "'") Then
                        CELLULAR.sSQL = CELLULAR.sSQL + "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + SqlText(sUserName) + "')"
                    End If
                End If
            End If
        Else
            If Not bAdaToko Then
                CELLULAR.sSQL = CELLULAR.sSQL + "AND CABANG='" + SqlText(sToko) + "' "
            End If
        End If
        If ModulGlobal.ShowPrompt("Prompt Gudang", CELLULAR.sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD_ke.Text = sValues(2)
        End If
    End Sub

    Private Sub txtGD_ke_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD_ke.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter moves on to the PN field.
            txtPN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            CELLULAR.sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If Not bMultiCabang Then
                If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If Not CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='" + "SG" + "' AND UID='" + SqlText(sUserName) + "'") Then
                            CELLULAR.sSQL = CELLULAR.sSQL + "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + SqlText(sUserName) + "')"
                        End If
                    End If
                End If
            Else
                If Not bAdaToko Then
                    CELLULAR.sSQL = CELLULAR.sSQL + "AND CABANG='" + SqlText(sToko) + "' "
                End If
            End If
            If ModulGlobal.ShowPrompt("Prompt Gudang", CELLULAR.sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, New String() {"KODE"}, New Integer() {250, 230, 100}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD_ke.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD_dr.EditValueChanged
        txtNamaGD_dr.Text = CELLULAR.GetFieldValue("MGUDANG", "KODE='" + SqlText(txtGD_dr.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtPN_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN.ButtonClick
        ' The PN prompt lists every item without a group filter. sValues(0) is the PN.
        If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter moves on to the item group.
            txtKlpBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"PN", "Kelompok", "Kode"}, False, New String() {"PN"}, New Integer() {200, 100, 120}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        ' sValues(0) is the group KODE, which triggers the group name lookup.
        If ModulGlobal.ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter moves on to the item code.
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtBrg_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        ' The item list is limited to the entered group, if any. Columns are NAMA, PN, KLP, KODE,
        ' so sValues(2) is the group and sValues(3) is the code.
        If ModulGlobal.ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" + SqlText(txtKlpBarang.Text) + "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The group is set before the code. The code's EditValueChanged then looks up the name
            ' using the new group, not the old one.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" + SqlText(txtKlpBarang.Text) + "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboSN_KeyDown(sender As Object, e As KeyEventArgs) Handles cboSN.KeyDown
        ' Enter goes to the branch field when branches are enabled. Otherwise it presses the print
        ' button directly.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            If bAdaToko Then
                txtToko.Focus()
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The columns are NAMA, KODE, AL1, so sValues(1) is the branch code.
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ModulGlobal.ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            ' Enter on an empty branch field opens a prompt instead of printing. Enter with a
            ' value prints the report.
            If txtToko.Text = "" Then
                ' The UNION ALL adds the company's own record from MSystem to the branch list. Its
                ' KODE_PERUSAHAAN therefore lands in sValues(1) like a branch code.
                If ModulGlobal.ShowPrompt("Prompt Faktur", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

#End Region

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' The name is looked up by group and code together. Changing only the group does not
        ' refresh this name until the code changes.
        txtNamaBarang.Text = CELLULAR.GetFieldValue("MBARANG", "KLP='" + SqlText(txtKlpBarang.Text) + "' AND KODE='" + SqlText(txtKodeBarang.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Refreshes the group name on every edit of the group code.
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" + SqlText(txtKlpBarang.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Refreshes the branch name on every edit of the branch code.
        txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" + SqlText(txtToko.Text) + "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Prepares a value for a quoted SQL string literal, and Nothing gives "". Backslashes are
    ''' doubled before quotes, so a backslash in the input cannot escape the closing quote. For
    ''' example, a\'b becomes a\\''b.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Prepares a value for the report filter string, where only quotes are doubled. For example,
    ''' A'B becomes A''B, and Nothing gives "".
    ''' </summary>
    Private Function FilterText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("'", "''")
    End Function

End Class
