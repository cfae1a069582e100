' Profit-and-loss report form: the lookup fields for customer, salesman, warehouse, invoice and
' item group fill the filter boxes, and the print button shapes LTRLABARUGI and then opens a
' report. Every lookup handler builds its query (some into the shared module-level sSQL), calls
' ShowPrompt, and on success copies one column of the picked row out of ModulGlobal.sValues. Enter
' walks focus in a fixed order: customer from, customer to, salesman, warehouse, invoice from,
' invoice to, date from, date to, then txtPN. F1 or the edit button opens a lookup. The print path
' calls NewCreateTempTable first and then runs its UPDATEs on LTRLABARUGI in order, so the
' adjustments stack.
Imports BELREVEX.CELLULAR
Partial Public Class frmLapLabaRugi
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal by doubling backslashes and then
    ''' single quotes. For example, O'Hara becomes O''Hara and a\b becomes a\\b. Every value in this
    ''' form that is concatenated from user input or table data goes through it.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Builds the report filter, runs the LTRLABARUGI adjustments in sequence (global percentage,
    ''' then salesman markup, then item markup), and opens the report layout picked by the combo
    ''' boxes. The adjustments only take effect if they finish before ShowReportRibbon reads the
    ''' table.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim sWHERE As String = ""
        Dim i As Integer
        frmProgress2.Show()
        Call NewCreateTempTable()
        ' A cboHargaNol index of 1 overrides the profit/loss choice entirely and keeps only rows
        ' whose cost is zero.
        If Me.cboHargaNol.SelectedIndex = 1 Then
            sWHERE = "[HPP_SN]=0 "
        Else
            Select Case Me.cboNilaiLR.SelectedIndex
                Case 0
                    ' Index 0 keeps every row whose LABA_RUGI is not NULL, because NULL fails both
                    ' comparisons. Any index outside 0 to 3 leaves sWHERE empty.
                    sWHERE = "[LABA_RUGI]<=0 OR [LABA_RUGI]>=0 "
                Case 1
                    sWHERE = "[LABA_RUGI]>0 "
                Case 2
                    sWHERE = "[LABA_RUGI]<0 "
                Case 3
                    sWHERE = "[LABA_RUGI]=0 "
            End Select
        End If
        Dim Total_Laba As Double = 0
        Dim Total_Rugi As Double = 0
        Dim Total_LabaRugi As Double = 0
        ' PERSEN_TOTAL_LR from MSYSTEM must convert with CInt. A value of zero or below skips the
        ' scaling step.
        Dim nPersenLR As Integer = CInt(GetFieldValue("MSYSTEM", "", "PERSEN_TOTAL_LR", ""))
        If nPersenLR > 0 Then
            ' Scales price, cost and profit by the same fraction, written as a literal in the SQL
            ' text. A setting of 80 produces "HARGA_SN=HARGA_SN*(80/100)" and the same factor for
            ' the other two columns.
            sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN*(" & nPersenLR & "/100),HPP_SN=HPP_SN*(" & nPersenLR & "/100),LABA_RUGI=LABA_RUGI*(" & nPersenLR & "/100)"
            ExecuteSQL(sSQL)
        End If
        'checking di MAster Salesman
        Dim dsSales As DataSet = GetDataSet("MSALESMAN", "SELECT * FROM MSALESMAN WHERE MARK_LR<>0")
        If dsSales.Tables("MSALESMAN").Rows.Count > 0 Then
            For i = 0 To dsSales.Tables("MSALESMAN").Rows.Count - 1
                ' Rows are matched on SALESMAN equal to the salesman's NAMA, not KODE. The markup
                ' is formatted with InvariantCulture so the SQL always gets a dot decimal, e.g.
                ' 2.5 rather than 2,5 under a comma-decimal locale.
                sSQL = "UPDATE LTRLABARUGI SET HARGA_SN=HARGA_SN+(HARGA_SN*(" & CDbl(dsSales.Tables("MSALESMAN").Rows(i).Item("MARK_LR")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "/100)),LABA_RUGI=HARGA_SN-HPP_SN WHERE SALESMAN='" & SqlText(dsSales.Tables("MSALESMAN").Rows(i).Item("NAMA").ToString) & "'"
                ExecuteSQL(sSQL)
            Next
        End If
        ' Items with a positive MARKUP raise the cost of their LTRLABARUGI rows, matched on both
        ' KLP and KODE. This runs after the salesman step, so a row can carry both adjustments.
        Dim dtKelompok As DataSet = GetDataSet("MBARANG", "SELECT KLP,KODE,JMARKUP,MARKUP FROM MBARANG WHERE MARKUP>0")
        If dtKelompok.Tables("MBARANG").Rows.Count > 0 Then
            For i = 0 To dtKelompok.Tables("MBARANG").Rows.Count - 1
                ' A JMARKUP of "0" treats MARKUP as a percentage of cost, and any other value adds
                ' it as a fixed amount. With MARKUP 10 and cost 5000, the percentage branch gives
                ' 5500 and the fixed branch gives 5010.
                If dtKelompok.Tables("MBARANG").Rows(i).Item("JMARKUP").ToString = "0" Then
                    sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN+(HPP_SN*(" & CDbl(dtKelompok.Tables("MBARANG").Rows(i).Item("MARKUP")).ToString(System.Globalization.CultureInfo.InvariantCulture) & "/100)),LABA_RUGI=HARGA_SN-HPP_SN WHERE KLP='" & SqlText(dtKelompok.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND KODE='" & SqlText(dtKelompok.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' "
                    ExecuteSQL(sSQL)
                Else
                    sSQL = "UPDATE LTRLABARUGI SET HPP_SN=HPP_SN+" & CDbl(dtKelompok.Tables("MBARANG").Rows(i).Item("MARKUP")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",LABA_RUGI=HARGA_SN-HPP_SN WHERE KLP='" & SqlText(dtKelompok.Tables("MBARANG").Rows(i).Item("KLP").ToString) & "' AND KODE='" & SqlText(dtKelompok.Tables("MBARANG").Rows(i).Item("KODE").ToString) & "' "
                    ExecuteSQL(sSQL)
                End If
            Next
        End If

        ' sFields and sValues are paired by position: RangeTgl gets the two dates as dd/MM/yyyy
        ' joined by " - ", and NamaPerusahaan gets the company name from MSYSTEM.
        Dim sFields() As String = {"RangeTgl", "NamaPerusahaan"}
        Dim sValues() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString}
        ' cboFormat index 0 uses the standard layouts. Within those, LR_HARGA_UNIT "0" selects
        ' LLabaRugiSTDwh.repx, and any other value selects LLabaRugiSTD.repx, or
        ' LLabaRugiSTDp.repx when cboTipeKertas is at index 0. Every other format index uses
        ' LLabaRugiNEW.repx.
        If cboFormat.SelectedIndex = 0 Then
            If GetFieldValue("MSYSTEM", "", "LR_HARGA_UNIT", "").ToString = "0" Then
                ' The flag after "Print Laba/Rugi", False is False only when cboSN is at index 0
                ' and True for any other index. All three calls share every other argument, so a
                ' change to one call should usually be made in all three.
                ShowReportRibbon(System.Windows.Forms.Application.StartupPath & "\Report\LLabaRugiSTDwh.repx", sWHERE, _
                           sFields, sValues, "Print Laba/Rugi", False, _
                           IIf(Me.cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
            Else
                ShowReportRibbon(System.Windows.Forms.Application.StartupPath & "\Report\LLabaRugiSTD" & IIf(Me.cboTipeKertas.SelectedIndex = 0, "p", "") & ".repx", sWHERE, _
                           sFields, sValues, "Print Laba/Rugi", False, _
                           IIf(Me.cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
            End If
        Else
            ShowReportRibbon(System.Windows.Forms.Application.StartupPath & "\Report\LLabaRugiNEW.repx", sWHERE, _
                           sFields, sValues, "Print Laba/Rugi", False, _
                           IIf(Me.cboSN.SelectedIndex = 0, False, True), "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the form. While a child control has focus, this form-level event only fires if
    ''' the form's KeyPreview is enabled.
    ''' </summary>
    Private Sub frmLapLabaRugi_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The default date range runs from the first day of the current month to now. The store fields
    ''' appear only when bAdaToko is set.
    ''' </summary>
    Private Sub frmLapLabaRugi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton1.ImageIndex = 5
        Me.SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        Me.SimpleButton2.ImageIndex = 7

        Me.dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        Me.dtTgl_s.DateTime = Now
        Me.lblToko.Visible = False
        Me.txtToko.Visible = False
        Me.txtNamaToko.Visible = False
        If bAdaToko Then
            Me.lblToko.Visible = True
            Me.txtToko.Visible = True
            Me.txtNamaToko.Visible = True
        End If
        Me.txtPelanggan_d.Focus()
        ' The name check ignores case. An ADMINISTRATOR login skips this block and keeps the
        ' designer defaults for cboGD_LR. Other ADMIN-level users see the combo at index 0, and
        ' all remaining users get it hidden and fixed at index 1.
        If sUserName.ToUpper <> "ADMINISTRATOR" Then
            If iLevelUser.ToUpper = "ADMIN" Then
                Me.LabelControl26.Visible = True
                Me.cboGD_LR.Visible = True
                Me.cboGD_LR.SelectedIndex = 0
            Else
                Me.LabelControl26.Visible = False
                Me.cboGD_LR.Visible = False
                Me.cboGD_LR.SelectedIndex = 1
            End If
        End If

    End Sub

    Private Sub frmLapLabaRugi_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The customer lookup is also built, identically, in three other handlers below, so the query
    ''' and columns must be changed in all four. When MSYSTEM AD13 is "1", users other than
    ''' ADMINISTRATOR see only the customers linked to their UID in MLOGIN_CUST.
    ''' </summary>
    Private Sub txtPelanggan_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & SqlText(sUserName) & "')"
            End If
        End If

        If ShowPrompt("Prompt Pelanggan", _
                      sSQL, _
                      "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Index 1 matches KODE's position in the SELECT list, so the box stores the customer
            ' code, not the name.
            Me.txtPelanggan_d.Text = ModulGlobal.sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper customer bound, and F1 opens the same restricted customer lookup as
    ''' the button.
    ''' </summary>
    Private Sub txtPelanggan_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & SqlText(sUserName) & "')"
                End If
            End If

            If ShowPrompt("Prompt Pelanggan", _
                          sSQL, _
                          "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtPelanggan_d.Text = ModulGlobal.sValues(1)
            End If
        End If
    End Sub

    Private Sub txtPelanggan_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
        If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
            If sUserName.ToUpper <> "ADMINISTRATOR" Then
                sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & SqlText(sUserName) & "')"
            End If
        End If

        If ShowPrompt("Prompt Pelanggan", _
                      sSQL, _
                      "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtPelanggan_s.Text = ModulGlobal.sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to the salesman field, and F1 repeats the restricted customer lookup for the
    ''' upper bound.
    ''' </summary>
    Private Sub txtPelanggan_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,KODE,AL1 FROM MPELANGGAN "
            If GetFieldValue("MSYSTEM", "", "AD13", "").ToString = "1" Then
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    sSQL += "WHERE KODE IN (SELECT PELANGGAN FROM MLOGIN_CUST WHERE UID='" & SqlText(sUserName) & "')"
                End If
            End If

            If ShowPrompt("Prompt Pelanggan", _
                          sSQL, _
                          "MPELANGGAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtPelanggan_s.Text = ModulGlobal.sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The salesman lookup has no per-user restriction and stores KODE (column 1), while the print
    ''' step matches salesman markups by NAMA.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", _
                      "SELECT NAMA,KODE,AL1 FROM MSALESMAN", _
                      "MSALESMAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                      New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtSalesman.Text = ModulGlobal.sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the warehouse field, and F1 opens the same salesman lookup as the button.
    ''' </summary>
    Private Sub txtSalesman_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtGD.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Salesman", _
                          "SELECT NAMA,KODE,AL1 FROM MSALESMAN", _
                          "MSALESMAN", _
                          New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                          New Integer() {250, 100, 230}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtSalesman.Text = ModulGlobal.sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only warehouses whose TIPE is not '1' are listed, and a NULL TIPE counts as '0' and is
    ''' included. The stored value is KODE, column 0.
    ''' </summary>
    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        If ShowPrompt("Prompt Gudang", _
                      "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                      "MGUDANG", _
                      New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                      New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtGD.Text = ModulGlobal.sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the first invoice field, and F1 opens the same warehouse lookup as the
    ''' button.
    ''' </summary>
    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Gudang", _
                          "SELECT KODE,NAMA FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1'", _
                          "MGUDANG", _
                          New String() {"Kode", "Daftar Gudang"}, True, New String() {"KODE"}, _
                          New Integer() {100, 230}, New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtGD.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit, including each typed character, and re-reads the warehouse name by code.
    ''' A code with no match shows whatever GetFieldValue returns for a missing row.
    ''' </summary>
    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        Me.txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & SqlText(Me.txtGD.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Lists sales invoices joined to their customer, newest date first and then highest invoice
    ''' number. When bAdaToko is set, the list is limited to the current sToko and bAdaToko is also
    ''' passed as the prompt's flag argument. The stored value is NO_FAKTUR.
    ''' </summary>
    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        If ShowPrompt("Prompt Faktur", _
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                      "TJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, _
                      New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtFaktur_d.Text = ModulGlobal.sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the upper invoice bound, and F1 opens the same invoice lookup.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", _
                          "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                          IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                          "TJUALA", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, _
                          New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtFaktur_d.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", _
                      "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                      IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                      "TJUALA", _
                      New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, _
                      New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtFaktur_s.Text = ModulGlobal.sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the start date, and F1 opens the invoice lookup for the upper bound.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", _
                          "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
                          IIf(bAdaToko = False, "", "WHERE A.TOKO='" & SqlText(sToko) & "' "), _
                          "TJUALA", _
                          New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, bAdaToko, _
                          New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtFaktur_s.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the start date to the end date, and from there focus goes to txtPN.
    ''' </summary>
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtPN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The item-group lookup stores the group KODE from column 0.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", _
                      "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", _
                      "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                      New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtKlpBarang.Text = ModulGlobal.sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' VB's Or evaluates both sides, so bValidFieldValue also queries when the box is
            ' empty. An empty or unknown group opens the lookup and keeps focus here, and only a
            ' valid code moves focus on to the item code.
            If Me.txtKlpBarang.Text = "" Or bValidFieldValue("MKLPBARANG", "KODE='" & SqlText(Me.txtKlpBarang.Text) & "'") = False Then
                If ShowPrompt("Prompt Kelompok Barang", _
                      "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", _
                      "MKLPBARANG", _
                      New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                      New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    Me.txtKlpBarang.Text = ModulGlobal.sValues(0)
                End If
            Else
                Me.txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", _
                  "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", _
                  "MKLPBARANG", _
                  New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                  New Integer() {100, 100, 300}, New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                Me.txtKlpBarang.Text = ModulGlobal.sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When a group is entered, the item list is limited to that group. Picking an item overwrites
    ''' the group box with the item's KLP (column 2) along with its KODE and NAMA, so the group and
    ''' item always agree after a pick.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick

        If ShowPrompt("Prompt Barang", _
                      "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & _
                      IIf(Me.txtKlpBarang.Text <> "", "WHERE KLP='" & SqlText(Me.txtKlpBarang.Text) & "'", "") & " ", _
                      "MBARANG", _
                      New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, _
                      New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            Me.txtKlpBarang.Text = ModulGlobal.sValues(2)
            Me.txtKodeBarang.Text = ModulGlobal.sValues(3)
            Me.txtNamaBarang.Text = ModulGlobal.sValues(0)
        End If
    End Sub
End Class
