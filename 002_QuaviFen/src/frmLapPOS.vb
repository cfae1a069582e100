' Builds and prints a point-of-sale transaction report from a set of filters: a date range,
' optional invoice and cashier ranges, an item group, an item code and a status. The print button
' handler turns these into one filter string and passes it, with a report layout and two header
' fields, to ShowReportRibbon. Lookup prompts, opened by each field's edit button or by F1, fill
' fields from the chosen row in sValues. Enter moves focus along a fixed chain of fields, and on
' the status box it presses the print button. Load sets the default range from the first day of
' the current month to now.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports BELREVEX
Public Class frmLapPOS

    ''' <summary>
    ''' Builds the filter clause by clause; each clause after the date range is appended with a
    ''' leading AND.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim StrHeader As String = ""
        ' The upper bound is formatted with 23:59:59 so that rows from any time on the end day
        ' still fall inside the range, while the lower bound stays at midnight of the start day.
        StrHeader = StrHeader & " [TGL] Between(#" & Format(dtTgl_d.DateTime, "yyyy-MM-dd") & "#, #" & Format(dtTgl_s.DateTime, "yyyy-MM-dd 23:59:59") & "#) "
        ' There are three cases. With only the "from" invoice filled, the filter is an exact
        ' match. With both empty, no clause is added. Otherwise a string range is used, so with
        ' only "to" = X it becomes [INV]>='' AND [INV]<='X'. Single quotes are doubled so a quote
        ' typed in the box cannot end the literal early.
        If (txtFaktur_d.Text <> "") And txtFaktur_s.Text = "" Then
            StrHeader = StrHeader & " AND [INV]='" & Replace(txtFaktur_d.Text, "'", "''") & "' "
        ElseIf (txtFaktur_d.Text = "") And txtFaktur_s.Text = "" Then
            'blank
        Else
            StrHeader = StrHeader & " AND ([INV]>='" & Replace(txtFaktur_d.Text, "'", "''") & "' AND [INV]<='" & Replace(txtFaktur_s.Text, "'", "''") & "') "
        End If
        ' Cashier names follow the same three cases as the invoice fields.
        If (txtKasir_d.Text <> "") And txtKasir_s.Text = "" Then
            StrHeader = StrHeader & " AND [KASIR]='" & Replace(txtKasir_d.Text, "'", "''") & "' "
        ElseIf (txtKasir_d.Text = "") And txtKasir_s.Text = "" Then
            'blank
        Else
            StrHeader = StrHeader & " AND ([KASIR]>='" & Replace(txtKasir_d.Text, "'", "''") & "' AND [KASIR]<='" & Replace(txtKasir_s.Text, "'", "''") & "') "
        End If

        ' Reads the INISIAL of the group code typed in txtKlpBarang.
        Dim Inisial As String = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & Replace(txtKlpBarang.Text, "'", "''") & "'", "INISIAL", "").ToString()
        Dim ds As New DataSet
        ' Selects every group whose INISIAL begins with that initial. For example, initial A1
        ' matches groups with initials A1 and A12, so a group's sub-groups are reported with it.
        ds = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" & Replace(Inisial, "'", "''") & "%'")
        ' The IN clause is added only when at least one group matched. For codes K1 and K2 the
        ' loop yields [KLP] IN ( 'K1','K2').
        If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
            StrHeader = StrHeader & " AND [KLP] IN ( "
            For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                StrHeader = StrHeader & "'" & ds.Tables("MKLPBARANG").Rows(i).Item("KODE") & "'"
                ' A comma follows every code except the last, so the list stays valid.
                If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then StrHeader = StrHeader & ","
            Next
            StrHeader = StrHeader & ")"
        End If
        If txtKodeBarang.Text <> "" Then
            StrHeader = StrHeader & " AND [KODE]='" & Replace(txtKodeBarang.Text, "'", "''") & "' "
        End If
        ' Index 3 adds no status clause. Any other selection filters on the combo's displayed
        ' text.
        If cboStatus.SelectedIndex <> 3 Then
            StrHeader = StrHeader & " AND [STATUS] = '" & Replace(cboStatus.Text, "'", "''") & "' "
        End If

        ' Names and values are paired by position, so both arrays must keep the same order and
        ' length.
        Dim StrFieldName() As String = {"RangeTgl", "NamaPerusahaan"}
        ' The range is shown as dd/MM/yyyy, without the 23:59:59 used in the filter. The company
        ' name is read from MSYSTEM with an empty condition.
        Dim StrFieldValue() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"),
                                         CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}

        ' The layout file is loaded from the Report folder under the application's startup path.
        ShowReportRibbon(Application.StartupPath & "\Report\LPOS.repx", StrHeader, StrFieldName, StrFieldValue, "Print Laporan POS", False, True, "", "", Nothing,
                         Nothing, eJTrans.Master, "", False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub

    ''' <summary>
    ''' Escape closes the form.
    ''' </summary>
    Private Sub frmLapPOS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Button icons come from the main form's shared image list, by fixed index.
    ''' </summary>
    Private Sub frmLapPOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2 : SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2 : SimpleButton2.ImageIndex = 7
        ' DateSerial with day 1 gives the first day of the current month.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        txtFaktur_d.Focus()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' ShowPrompt returns True when a row is chosen. sValues then holds that row's columns in
        ' SELECT order, so index 0 is INV.
        If ShowPrompt("Prompt Faktur", "SELECT INV,TGL,STATUS,TOTAL_HARGA AS NETTO FROM TPOSA", "RTT01", New String() {"Invoice", "Tanggal", "Status", "Netto"},
                      False, New String() {"TGL DESC", "INV DESC"}, New Integer() {150, 100, 200, 100}, New Boolean() {True, True, True, True},
                       enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter advances to the "to" invoice; F1 opens the same lookup as the edit button.
    ''' </summary>
    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Return Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT INV,TGL,STATUS,TOTAL_HARGA AS NETTO FROM TPOSA", "RTT01", New String() {"Invoice", "Tanggal", "Status", "Netto"},
                     False, New String() {"TGL DESC", "INV DESC"}, New Integer() {150, 100, 200, 100}, New Boolean() {True, True, True, True},
                      enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT INV,TGL,STATUS,TOTAL_HARGA AS NETTO FROM TPOSA", "RTT01", New String() {"Invoice", "Tanggal", "Status", "Netto"},
                      False, New String() {"TGL DESC", "INV DESC"}, New Integer() {150, 100, 200, 100}, New Boolean() {True, True, True, True},
                       enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter continues the focus chain to the start date.
    ''' </summary>
    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Return Then
            dtTgl_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT INV,TGL,STATUS,TOTAL_HARGA AS NETTO FROM TPOSA", "RTT01", New String() {"Invoice", "Tanggal", "Status", "Netto"},
                       False, New String() {"TGL DESC", "INV DESC"}, New Integer() {150, 100, 200, 100}, New Boolean() {True, True, True, True},
                        enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If

    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Return Then dtTgl_s.Focus()
    End Sub

    ''' <summary>
    ''' Enter jumps from the end date to the item group. The cashier fields are not in the Enter
    ''' chain.
    ''' </summary>
    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Return Then txtKlpBarang.Focus()
    End Sub

    ''' <summary>
    ''' Index 0 is KODE, so the group code is what gets stored, not its initial or name.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, _
                           False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, _
                           enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Return Then
            txtKodeBarang.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, _
                             False, New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, _
                             enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' sValues follows the SELECT order NAMA, PN, KLP, KODE. Index 2 fills the group, 3 the item
    ''' code and 0 the name. Setting txtKlpBarang also fires its EditValueChanged handler, which
    ''' refreshes the group name.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                      False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, _
                       enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(2) : txtKodeBarang.Text = sValues(3) : txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the status box; F1 repeats the item lookup.
    ''' </summary>
    Private Sub txtBrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Return Then
            cboStatus.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                              False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, _
                               enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2) : txtKodeBarang.Text = sValues(3) : txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on the status box runs the print handler through PerformClick, ending the keyboard
    ''' chain.
    ''' </summary>
    Private Sub cboStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboStatus.KeyDown
        If e.KeyCode = Keys.Return Then SimpleButton1.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs on every edit, including each typed character, and issues one lookup per change to show
    ''' the matching group name.
    ''' </summary>
    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & Replace(txtKlpBarang.Text, "'", "''") & "'", "NAMA", "").ToString()
    End Sub

    ''' <summary>
    ''' Cashier names come from MLOGIN, and only the NAMA column is stored.
    ''' </summary>
    Private Sub ButtonEdit1_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKasir_d.ButtonClick
        If ShowPrompt("Prompt Kasir", "SELECT NAMA FROM MLOGIN", "MLOGIN", New String() {"Nama"}, _
                           False, New String() {"NAMA"}, New Integer() {250}, New Boolean() {True}, _
                           enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKasir_d.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Only F1 is handled here, so Enter does not move focus out of this field.
    ''' </summary>
    Private Sub ButtonEdit1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKasir_d.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kasir", "SELECT NAMA FROM MLOGIN", "MLOGIN", New String() {"Nama"}, _
                             False, New String() {"NAMA"}, New Integer() {250}, New Boolean() {True}, _
                             enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKasir_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub ButtonEdit2_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKasir_s.ButtonClick
        If ShowPrompt("Prompt Kasir", "SELECT NAMA FROM MLOGIN", "MLOGIN", New String() {"Nama"}, _
                          False, New String() {"NAMA"}, New Integer() {250}, New Boolean() {True}, _
                          enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKasir_s.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Same as the "from" cashier, but fills the upper bound of the cashier range.
    ''' </summary>
    Private Sub ButtonEdit2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKasir_s.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kasir", "SELECT NAMA FROM MLOGIN", "MLOGIN", New String() {"Nama"}, _
                             False, New String() {"NAMA"}, New Integer() {250}, New Boolean() {True}, _
                             enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKasir_s.Text = sValues(0)
            End If
        End If
    End Sub
End Class
