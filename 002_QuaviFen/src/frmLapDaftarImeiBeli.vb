' Builds and opens a purchase serial-number (IMEI) report from filters entered on this form: a
' purchase-date or due-date range, supplier and invoice ranges, item group or item, PN and
' warehouse. The print button turns the same inputs into two parallel filters. One is in
' report-criteria syntax (bracketed fields, #date# literals) and goes to ShowReportRibbon. The
' other is MySQL syntax, which adaSN uses to find matching invoices and call sp_createSNBELI for
' each before the preview opens. Warehouse access from MLOGIN_GD is applied in the print check, in
' both filters and in the warehouse prompt. Lookup prompts return their picked row through the
' shared sValues array.
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX.CELLULAR

Public Class frmLapDaftarImeiBeli

    ''' <summary>
    ''' Warehouse access is checked only when a warehouse is typed, the setup is single-branch,
    ''' MSYSTEM.MLOGIN_GD is "0" and the user is not ADMINISTRATOR. The user then needs an MLOGIN_GD
    ''' row for that warehouse or an 'SG' row. Without either, the user is told and the method
    ''' returns before any progress form is shown.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        If Me.txtGD.Text <> "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", , "MLOGIN_GD", ).ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & SqlText(sUserName) & "' AND GD='" & SqlText(Me.txtGD.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                Me.txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' frmProgress2 stays open while the filter is built and the serials are refreshed. In this
        ' method it is closed only on the path where adaSN fails.
        frmProgress2.Show()

        ' The date condition comes first and the other parts are appended with AND. Index 0
        ' filters on TGL and index 1 on JTGL. The end date gets 23:59:59 so that rows later on the
        ' last day still fall inside the range.
        Dim WhereNya As String = ""
        If Me.cboKriteria.SelectedIndex = 0 Then
            WhereNya = WhereNya & " [TGL] Between(#" & Format(Me.dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(Me.dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        End If
        If Me.cboKriteria.SelectedIndex = 1 Then
            WhereNya = WhereNya & " [JTGL] Between(#" & Format(Me.dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(Me.dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#)"
        End If
        ' If only the "from" supplier is filled, the filter is an equality. If neither is filled,
        ' nothing is added. Any other case is a range, so "to" alone, for example S100, gives
        ' [SUPP] >= '' AND [SUPP] <= 'S100'.
        If Me.txtSupp_d.Text <> "" And Me.txtSupp_s.Text = "" Then
            WhereNya &= "AND [SUPP] = '" & CriteriaText(Me.txtSupp_d.Text) & "' "
        ElseIf Me.txtSupp_d.Text = "" And Me.txtSupp_s.Text = "" Then
            'no condition
        Else
            WhereNya &= "AND ([SUPP] >= '" & CriteriaText(Me.txtSupp_d.Text) & "' AND [SUPP] <= '" & CriteriaText(Me.txtSupp_s.Text) & "') "
        End If
        ' Unlike the supplier filter, a "from" invoice on its own is an open-ended lower bound,
        ' not an equality.
        If Me.txtFaktur_d.Text <> "" And Me.txtFaktur_s.Text = "" Then
            WhereNya &= " AND [NO_FAKTUR] >='" & CriteriaText(Me.txtFaktur_d.Text) & "' "
        ElseIf Me.txtFaktur_d.Text = "" And Me.txtFaktur_s.Text = "" Then
            'no condition
        Else
            WhereNya &= " AND ([NO_FAKTUR] >='" & CriteriaText(Me.txtFaktur_d.Text) & "' AND [NO_FAKTUR] <='" & CriteriaText(Me.txtFaktur_s.Text) & "') "
        End If
        ' An item code takes priority and is matched together with the group in txtKlpBarang; the
        ' item prompt fills both boxes at once. With only a group, the group's INISIAL is looked
        ' up and every group whose INISIAL starts with it is included. For example, INISIAL HP
        ' also brings in groups with INISIAL HPA. If no group matches, no group condition is
        ' added.
        If Me.txtKodeBarang.Text <> "" Then
            WhereNya &= " AND [KLP] = '" & CriteriaText(Me.txtKlpBarang.Text) & "' AND [KODE] = '" & CriteriaText(Me.txtKodeBarang.Text) & "' "
        ElseIf Me.txtKlpBarang.Text <> "" Then
            Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(Me.txtKlpBarang.Text) & "'", "INISIAL").ToString
            Dim dsKlp As New DataSet
            dsKlp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(Inisial) & "%'")
            If dsKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                WhereNya &= " AND [KLP] IN ( "
                ' Builds the quoted IN list and adds a comma between entries but not after the
                ' last one. For example, codes A and B give [KLP] IN ( 'A','B').
                For i As Integer = 0 To dsKlp.Tables("MKLPBARANG").Rows.Count - 1
                    WhereNya = WhereNya & "'" & CriteriaText(dsKlp.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString()) & "'"
                    If i <> dsKlp.Tables("MKLPBARANG").Rows.Count - 1 Then
                        WhereNya &= ","
                    End If
                Next
                WhereNya &= ")"
            End If
        End If

        ' A % in the "from" PN switches to a LIKE pattern. When both boxes are filled and "from"
        ' holds %, the "to" value is ignored. Otherwise both boxes filled gives a BETWEEN, and
        ' "to" alone gives a BETWEEN starting from an empty string.
        If Me.txtPN_d.Text <> "" And Me.txtPN_s.Text = "" Then
            If Me.txtPN_d.Text.Contains("%") Then
                WhereNya &= " AND [PN] LIKE '" & CriteriaText(Me.txtPN_d.Text) & "' "
            Else
                WhereNya &= " AND [PN]='" & CriteriaText(Me.txtPN_d.Text) & "' "
            End If
        ElseIf Me.txtPN_d.Text = "" And Me.txtPN_s.Text = "" Then
            'no condition
        Else
            If Me.txtPN_d.Text.Contains("%") Then
                WhereNya &= " AND [PN] LIKE '" & CriteriaText(Me.txtPN_d.Text) & "' "
            Else
                WhereNya &= " AND [PN] BETWEEN ('" & CriteriaText(Me.txtPN_d.Text) & "', '" & CriteriaText(Me.txtPN_s.Text) & "') "
            End If
        End If
        ' A typed warehouse is matched exactly. With the box empty, a restricted user (same
        ' conditions as the print check, with no 'SG' row) is limited to their MLOGIN_GD
        ' warehouses as an OR group. For example, G1 and G2 give AND ([GD]='G1' OR [GD]='G2'). If
        ' the user has no rows, no warehouse condition is added.
        If Me.txtGD.Text <> "" Then
            WhereNya &= " AND [GD] = '" & CriteriaText(Me.txtGD.Text) & "' "
        Else
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", , "MLOGIN_GD", ).ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                            Dim dsGD As DataSet = GetDataSet("GD", "SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "'")
                            If dsGD.Tables("GD").Rows.Count > 0 Then
                                WhereNya = WhereNya & "AND ("
                                For i As Integer = 0 To dsGD.Tables("GD").Rows.Count - 1
                                    WhereNya = WhereNya & "[GD]='" & CriteriaText(dsGD.Tables("GD").Rows(i).Item("GD").ToString()) & "'"
                                    If i <> (dsGD.Tables("GD").Rows.Count - 1) Then
                                        WhereNya = WhereNya & " OR "
                                    End If
                                Next
                                WhereNya &= ") "
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' The serial rows must be refreshed before the report reads them. If that step fails, the
        ' progress form is closed and no preview is opened.
        If Not adaSN() Then frmProgress2.Close() : Exit Sub
        ' This local sValues is separate from the shared sValues that the lookup prompts fill.
        ' Values pair with sFields by position: RangeTgl gets the range as dd/MM/yyyy -
        ' dd/MM/yyyy, and NamaPerusahaan gets the company name from MSYSTEM.
        Dim sFields As String() = {"RangeTgl", "NamaPerusahaan"}
        Dim sValues As String() = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", , "NAMA_PERUSAHAAN", ).ToString(), Me.cboSN.SelectedIndex}
        ' The layout is read from the Report folder under the startup path, and WhereNya is passed
        ' as the report's filter.
        ShowReportRibbon(Application.StartupPath & "\Report\LDaftarImeiBeli.repx", WhereNya, sFields, sValues, "Print Daftar Imei Pembelian", False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub
    ''' <summary>
    ''' Before the preview, this calls sp_createSNBELI once for every purchase invoice that matches
    ''' the same filters. That refreshes the serial rows the report reads. Any exception inside is
    ''' caught and shown, and the preview is then not opened.
    ''' </summary>
    Private Function adaSN() As Boolean
        Try
            ' Mirrors the report filter in MySQL syntax and escapes values with SqlText. DATE()
            ' drops the time part, so comparing against yyyy/MM/dd strings still includes the
            ' whole end day.
            Dim Filternya As String = ""
            Dim dtSN As DataSet
            If Me.cboKriteria.SelectedIndex = 0 Then
                Filternya &= "WHERE DATE(TGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(Me.dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            End If
            If Me.cboKriteria.SelectedIndex = 1 Then
                Filternya &= "WHERE DATE(JTGL) Between '" & Format(dtTgl_d.DateTime, "yyyy/MM/dd") & "' AND '" & Format(Me.dtTgl_s.DateTime, "yyyy/MM/dd") & "' "
            End If
            If Me.txtSupp_d.Text <> "" And Me.txtSupp_s.Text = "" Then
                Filternya &= "AND SUPP = '" & SqlText(Me.txtSupp_d.Text) & "' "
            ElseIf Me.txtSupp_d.Text = "" And Me.txtSupp_s.Text = "" Then
                'no condition
            Else
                Filternya &= "AND (SUPP >= '" & SqlText(Me.txtSupp_d.Text) & "' AND SUPP <= '" & SqlText(Me.txtSupp_s.Text) & "') "
            End If
            If Me.txtFaktur_d.Text <> "" And Me.txtFaktur_s.Text = "" Then
                Filternya &= " AND NO_FAKTUR >='" & SqlText(Me.txtFaktur_d.Text) & "' "
            ElseIf Me.txtFaktur_d.Text = "" And Me.txtFaktur_s.Text = "" Then
                'no condition
            Else
                Filternya &= " AND (NO_FAKTUR >='" & SqlText(Me.txtFaktur_d.Text) & "' AND NO_FAKTUR <='" & SqlText(Me.txtFaktur_s.Text) & "') "
            End If
            If Me.txtKodeBarang.Text <> "" Then
                Filternya &= " AND KLP = '" & SqlText(Me.txtKlpBarang.Text) & "' AND KODE = '" & SqlText(Me.txtKodeBarang.Text) & "' "
            ElseIf Me.txtKlpBarang.Text <> "" Then
                Dim Inisial As String = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(Me.txtKlpBarang.Text) & "'", "INISIAL").ToString
                Dim dsKlp As New DataSet
                dsKlp = GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & SqlText(Inisial) & "%'")
                If dsKlp.Tables("MKLPBARANG").Rows.Count > 0 Then
                    Filternya &= " AND KLP IN ( "
                    For i As Integer = 0 To dsKlp.Tables("MKLPBARANG").Rows.Count - 1
                        Filternya = Filternya & "'" & SqlText(dsKlp.Tables("MKLPBARANG").Rows(i).Item("KODE").ToString()) & "'"
                        If i <> dsKlp.Tables("MKLPBARANG").Rows.Count - 1 Then
                            Filternya &= ","
                        End If
                    Next
                    Filternya &= ")"
                End If
            End If
            ' Unlike the report filter, the PN "to" value is used only when "from" is filled and
            ' has no %. A "to" value on its own adds no PN condition here.
            If Me.txtPN_d.Text <> "" Then
                If Me.txtPN_d.Text.Contains("%") Then
                    Filternya &= " AND PN LIKE '" & SqlText(Me.txtPN_d.Text) & "' "
                ElseIf Me.txtPN_s.Text = "" Then
                    Filternya &= " AND PN = '" & SqlText(Me.txtPN_d.Text) & "' "
                Else
                    Filternya &= " AND PN BETWEEN '" & SqlText(Me.txtPN_d.Text) & "' AND '" & SqlText(Me.txtPN_s.Text) & "' "
                End If
            End If
            ' For a restricted user with no warehouse typed, a subquery on MLOGIN_GD stands in for
            ' the OR list that the report filter builds row by row.
            If Me.txtGD.Text <> "" Then
                Filternya &= " AND GD = '" & SqlText(Me.txtGD.Text) & "' "
            Else
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", , "MLOGIN_GD", ).ToString = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                                Filternya &= "AND GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If

            dtSN = New DataSet
            ' GROUP BY NO_FAKTUR returns each invoice once, even when the query has many detail
            ' rows for it, so the procedure runs once per invoice.
            dtSN = GetDataSet("BELI", "SELECT NO_FAKTUR FROM QRY_FPEMBELIAN " & Filternya & " GROUP BY NO_FAKTUR")
            If dtSN.Tables("BELI").Rows.Count > 0 Then
                ' The bar runs from 0 to the invoice count and steps by 1 after each call; 40
                ' invoices give a maximum of 40. The explicit Update calls repaint the label and
                ' bar while this loop holds the UI thread.
                frmProgress.Show()
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = dtSN.Tables("BELI").Rows.Count
                frmProgress.PB.Properties.Step = 1
                For idx As Integer = 0 To dtSN.Tables("BELI").Rows.Count - 1
                    frmProgress.lblInfo.Text = dtSN.Tables("BELI").Rows(idx).Item("NO_FAKTUR").ToString
                    frmProgress.lblInfo.Update()
                    ' The invoice number is escaped before it is placed into the CALL text. Each
                    ' call runs on its own, so an exception partway through leaves the earlier
                    ' invoices already processed.
                    ExecuteSQL("call sp_createSNBELI('" & SqlText(dtSN.Tables("BELI").Rows(idx).Item("NO_FAKTUR").ToString) & "','N')")
                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next
                ' When no invoice matches, no procedure runs, no progress form appears and the
                ' function still returns True.
                frmProgress.Close()
            End If
        Catch ex As Exception
            ' Any failure in a query or a call ends up here. The progress form is closed, the
            ' message is shown and False is returned, which stops the caller before the preview.
            frmProgress.Close()
            MsgBox(ex.Message, MsgBoxStyle.Information, "Perhatian")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Escapes a value with MySqlHelper.EscapeString for literals in SQL sent straight to MySQL:
    ''' the lookups, the adaSN filter and the procedure call.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Doubles single quotes for literals in the report criteria text. For example, A'B becomes
    ''' A''B. No other character is changed.
    ''' </summary>
    Private Shared Function CriteriaText(ByVal value As String) As String
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Escape closes the form from any key event it receives.
    ''' </summary>
    Private Sub frmLapDaftarImeiBeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Both buttons take their icons from the main form's shared image list. The store fields start
    ''' hidden and are shown only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapDaftarImeiBeli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton1.ImageIndex = 5
        Me.SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton2.ImageIndex = 7
        ' DateSerial with day 1 gives the first day of the current month, so the default range
        ' runs from then to now.
        Me.dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        Me.dtTgl_s.DateTime = Now
        Me.lblToko.Visible = False
        Me.txtToko.Visible = False
        Me.txtNamaToko.Visible = False
        If bAdaToko = True Then
            Me.lblToko.Visible = True
            Me.txtToko.Visible = True
            Me.txtNamaToko.Visible = True
        End If
        Me.txtSupp_d.Focus()
    End Sub

    Private Sub frmLapDaftarImeiBeli_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt lists NAMA, KODE, AL1 in that order, so sValues(1) is the supplier code. Setting
    ''' the text triggers the name lookup below.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                        New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, { _
                                      250, 100, 230 _
                                      }, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the next filter field, and F1 opens the same supplier prompt as the button.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                        New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, { _
                                      250, 100, 230 _
                                      }, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same supplier prompt as the "from" box. The chosen code fills the "to" bound.
    ''' </summary>
    Private Sub txtSupp_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                       New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", _
                       New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is set, the list is limited to invoices of the current sToko. It is sorted
        ' newest first, and sValues(0) is NO_FAKTUR.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                        New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                    New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                  New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter here moves to the criteria combo, which starts the date part of the Enter chain.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", _
                  New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, IIf(bAdaToko = False, False, True), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The label follows the date column that the range filters on: TGL for index 0 and JTGL for
    ''' any other index.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        If Me.cboKriteria.SelectedIndex = 0 Then
            Me.LabelControl6.Text = "Tanggal :"
        Else
            Me.LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The group prompt returns KODE first, so sValues(0) is the group code used by both filters.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                 New String() {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
               New String() {"Kode", "Inisial", "Kelompok Barang"}, False, {"KODE"}, {100, 100, 300}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The item prompt columns are NAMA, PN, KLP, KODE. One pick fills the group (index 2), code
    ''' (index 3) and name (index 0), which keeps the group and code consistent for the KLP and KODE
    ''' match.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                    New String() {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                    New String() {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' sValues(0) is the PN. A typed value may instead hold % to make both filters use LIKE.
    ''' </summary>
    Private Sub txtPN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_d.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                   New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtPN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtPN_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                 New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtPN_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPN_s.ButtonClick
        If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                 New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPN_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter from the PN "to" box goes to the warehouse, which the date fields also lead to.
    ''' </summary>
    Private Sub txtPN_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPN_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt PN", "SELECT PN,KLP,KODE FROM MBARANG", "MBARANG", _
                 New String() {"PN", "Kelompok", "Kode"}, False, {"PN"}, {200, 100, 120}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPN_s.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The prompt excludes warehouses with TIPE '1', and a NULL TIPE counts as '0'. A single-branch
    ''' restricted user sees only their MLOGIN_GD warehouses. In a multi-branch setup without
    ''' stores, the list is limited to CABANG = sToko. sValues(2) is KODE.
    ''' </summary>
    Private Sub txtGD_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", , "MLOGIN_GD", ).ToString = "0" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                        sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL &= "AND CABANG='" & sToko & "' "
            End If
        End If
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", _
            New String() {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    ''' <summary>
    ''' Enter goes on to the serial combo. F1 rebuilds the same warehouse query as the button.
    ''' </summary>
    Private Sub txtGD_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSN.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", , "MLOGIN_GD", ).ToString = "0" Then
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlText(sUserName) & "'") = False Then
                            sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & SqlText(sUserName) & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL &= "AND CABANG='" & sToko & "' "
                End If
            End If
            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", _
                New String() {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each edit runs a lookup, so typing a code shows its name.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGD.EditValueChanged
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(Me.txtGD.Text) & "'", "NAMA").ToString
    End Sub
    Private Sub cboSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboHargaNol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This is the end of the Enter chain: it moves to the store box when stores are used and
    ''' otherwise starts printing.
    ''' </summary>
    Private Sub cboHargaNol_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboHargaNol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If bAdaToko = True Then
                txtToko.Focus()
            Else
                Me.SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list joins the branches with the company's own row from MSystem through UNION ALL.
    ''' sValues(1) is the code.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
                      New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty store box opens the prompt instead of printing. Enter with a value starts
    ''' printing.
    ''' </summary>
    Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
                     New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG UNION ALL SELECT NAMA_PERUSAHAAN,KODE_PERUSAHAAN,ALAMAT_PERUSAHAAN FROM MSystem", "MCABANG", _
                    New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtToko.Text = sValues(1)
                End If
            Else
                Me.SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the "to" supplier name from MSUPPLIER on each edit.
    ''' </summary>
    Private Sub txtSupp_s_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaSupp_s.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(Me.txtSupp_s.Text) & "'", "NAMA").ToString
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlText(Me.txtSupp_d.Text) & "'", "NAMA").ToString
    End Sub

    ''' <summary>
    ''' Shows the group name whenever the group code changes, including when the item prompt sets
    ''' it.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(Me.txtKlpBarang.Text) & "'", "NAMA").ToString
    End Sub

End Class
