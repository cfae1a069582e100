' Builds filter criteria from the form's fields and opens the report layout LHutangAwal.repx with
' them. The print button turns the date, supplier, invoice and reference fields into one criteria
' string, doubling single quotes in typed text, and passes it to ShowReportRibbon together with
' header tag values. Lookup handlers fill the code fields through ShowPrompt and then read the
' shared sValues array right after a True result. The supplier and branch code fields reload their
' name labels on every edit. Enter moves focus along a fixed chain of fields, and Escape or the
' second button closes the form.
Imports BELREVEX.CELLULAR


Public Class frmLapHutangAwal


    ''' <summary>
    ''' Each filter adds its own clause, starting with AND, to the date clause, so the string is
    ''' always a valid conjunction even when every optional field is empty.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        frmProgress2.Show()
        Dim sCriteria As String
        sCriteria = ""
        ' The upper bound is formatted with 23:59:59 so that records from any time on the end day
        ' fall inside Between; with a plain date the end day would stop at midnight.
        sCriteria = sCriteria & ("[TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) ")
        ' Only the lower field filled gives an exact match. Both empty adds nothing. Every other
        ' case, including an empty lower field with a filled upper one, falls to the range branch,
        ' so upper-only input becomes a range from '' up to that value.
        If txtSupp_d.Text <> "" And txtSupp_s.Text = "" Then
            sCriteria = sCriteria & "AND [SUPP] = '" & Replace(txtSupp_d.Text, "'", "''") & "' "
        ElseIf txtSupp_d.Text = "" And txtSupp_s.Text = "" Then
            'nothing
        Else
            ' The bounds compare as strings, so 'A01' to 'A05' keeps A01 through A05, but 'A10'
            ' also sorts before 'A9'. Replace turns AB'C into 'AB''C' so a quote cannot end the
            ' literal.
            sCriteria = sCriteria & "AND ([SUPP] >= '" & Replace(txtSupp_d.Text, "'", "''") & "' AND [SUPP] <= '" & Replace(txtSupp_s.Text, "'", "''") & "') "
        End If

        If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
            ' The leading space here is harmless because the clauses before it end with a space.
            sCriteria = sCriteria & " AND [NO_FAKTUR] ='" & Replace(txtFaktur_d.Text, "'", "''") & "' "

        ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text = "" Then
            'nothing
        Else
            sCriteria = sCriteria & " AND ([NO_FAKTUR] >='" & Replace(txtFaktur_d.Text, "'", "''") & "' AND [NO_FAKTUR] <='" & Replace(txtFaktur_s.Text, "'", "''") & "') "
        End If

        ' Uses the same single-value, none or range rule as supplier and invoice for txtRef and
        ' txtRef_s.
        If txtRef.Text <> "" And txtRef_s.Text = "" Then
            sCriteria = sCriteria & "AND [REF] = '" & Replace(txtRef.Text, "'", "''") & "' "
        ElseIf txtRef.Text = "" And txtRef_s.Text = "" Then
            'nothing
        Else
            sCriteria = sCriteria & "AND ([REF] >= '" & Replace(txtRef.Text, "'", "''") & "' AND [REF] <= '" & Replace(txtRef_s.Text, "'", "''") & "') "
        End If
        ' Tags and values are matched by array position, so RangeTgl gets the date text and
        ' NamaPerusahaan gets the company name read from MSYSTEM. Both arrays must keep the same
        ' length and order.
        Dim ssTag() As String = {"RangeTgl", "NamaPerusahaan"}
        ' The header shows dates as dd/MM/yyyy, while the criteria above uses yyyy-MM-dd. Changing
        ' one format does not affect the other.
        Dim ssValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") + " - " + Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' The layout path is built from Application.StartupPath, so the Report folder must sit
        ' beside the executable.
        ShowReportRibbon(Application.StartupPath + "\Report\LHutangAwal.repx", sCriteria, ssTag, ssValue, "Print Hutang Dagang Awal", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form the same way the second button does.
    ''' </summary>
    Private Sub frmLapHutangAwal_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLapHutangAwal_Load(sender As Object, e As EventArgs) Handles Me.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' The default range runs from the first day of the current month to the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The branch controls are hidden first and shown only when bAdaToko is set, so both states
        ' are set explicitly on each load.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        ' Focus starts on the first field of the Enter chain.
        txtSupp_d.Focus()
    End Sub


    Private Sub frmLapHutangAwal_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' Index 1 matches the position of KODE in the SELECT list, so the code, not the name, is
        ' stored in the field.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter chain: supplier from, supplier to, invoice from, invoice to, start date, end date,
    ''' then reference. F1 opens the same lookup as the edit button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        Dim sSQL As String
        ' When bAdaToko is set, the invoice list is limited to the current sToko branch. The two
        ' order terms list the newest invoices first.
        sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' ")
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 0 matches NO_FAKTUR, the first column of the query.
            txtFaktur_d.Text = sValues(0)

        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        Dim sSQL As String
        ' The query is rebuilt on every key press, although only F1 uses it.
        sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' ")
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        Dim sSQL As String
        sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' ")
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        Dim sSQL As String
        sSQL = "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' ")
        If e.KeyCode = Keys.Enter Then
            ' Focus leaves the invoice fields for the date fields here, so the chain does not
            ' follow the on-screen order of the filters.
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub


    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' After the end date, Enter moves to the reference field.
            txtRef.Focus()
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_KeyDown(sender As Object, e As KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch field opens the lookup. With a code present, Enter starts
            ' printing, so a filled branch field ends the keyboard chain.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else : SimpleButton1.PerformClick()
            End If

        End If
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_s.EditValueChanged
        ' Each edit, typed or set from the lookup, runs a lookup by KODE and shows the matching
        ' NAMA.
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & Replace(txtSupp_s.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & Replace(txtSupp_d.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(txtToko.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

End Class
