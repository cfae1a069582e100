' Collects the filters for a receivables report and launches it from a saved report layout. These
' filters are customer code range, salesman, invoice range, date range, a limit option, and a
' branch when branches are enabled. The run button clears the current user's rows in
' LPIUTANGDAGANG and calls NewSaldoAwal and/or NewTempTable depending on cboBatasan. It then
' filters the report on UID and AKHIR and passes it the date range, company name and a red-mark
' flag. The remaining handlers open lookup prompts through ShowPrompt and read the chosen row from
' sValues. They also chain focus on Enter toward the run button and show the name that matches
' each typed code.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors.Controls

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting

Partial Public Class frmLapPiutangDagang2
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click

        ' Empties only this user's rows in the report table before any rebuild. If the user
        ' declines the opening-balance prompt below, nothing is refilled and the report is not
        ' opened.
        ExecuteSQL("DELETE FROM LPIUTANGDAGANG WHERE UID='" & Replace(sUserName, "'", "''") & "'")

        ' cboBatasan picks which builders run. Index 1 asks first and calls only NewSaldoAwal.
        ' Index 3 asks first and calls NewSaldoAwal and then NewTempTable. Every other index,
        ' including 0 and no selection (-1), calls only NewTempTable without asking.
        If cboBatasan.SelectedIndex = 1 Then
            ' This is a single-line If, so answering No takes the Else branch and leaves the
            ' handler right after the delete above, without opening any report.
            If MsgBox("Dibutuhkan waktu agak lama untuk menampilkan Saldo Awal." & vbCrLf & "Apakah ingin tetap dilanjutkan?", vbQuestion + vbYesNo, "Perhatian") = MsgBoxResult.Yes Then NewSaldoAwal() Else Exit Sub
        ElseIf cboBatasan.SelectedIndex = 2 Then
            NewTempTable()
        ElseIf cboBatasan.SelectedIndex = 3 Then
            ' When confirmed, NewSaldoAwal runs before NewTempTable, so any change to either
            ' builder must keep that order for index 3.
            If MsgBox("Dibutuhkan waktu agak lama untuk menampilkan Saldo Awal." & vbCrLf & "Apakah ingin tetap dilanjutkan?", vbQuestion + vbYesNo, "Perhatian") = MsgBoxResult.Yes Then
                NewSaldoAwal()
                NewTempTable()
            Else
                Exit Sub
            End If
        ElseIf cboBatasan.SelectedIndex = 4 Then
            ' Index 4 builds the same data as indexes 0 and 2; it differs from them only in the
            ' AKHIR filter added below.
            NewTempTable()
        Else
            NewTempTable()
        End If

        ' The report filter always starts with the user's own rows, with quotes doubled, so a user
        ' name AB'C becomes [UID]='AB''C'. Each fragment ends with a space so the next AND clause
        ' can be appended directly.
        Dim sKriteriaDetail = "[UID]='" & Replace(sUserName, "'", "''") & "' "
        ' Indexes 2 and 3 keep only rows whose AKHIR is nonzero, index 4 keeps only rows whose
        ' AKHIR is zero, and indexes 0 and 1 add no AKHIR condition.
        If cboBatasan.SelectedIndex = 2 Then
            sKriteriaDetail += "AND [AKHIR]<>0 "
        ElseIf cboBatasan.SelectedIndex = 3 Then
            sKriteriaDetail += "AND [AKHIR]<>0 "
        ElseIf cboBatasan.SelectedIndex = 4 Then
            sKriteriaDetail += "AND [AKHIR]=0 "

        End If

        ' Update repaints the label immediately, because the report loading that follows runs on
        ' the same thread and would otherwise delay the repaint.
        frmProgress2.lblInfo.Text = "LOAD REPORT..."
        frmProgress2.lblInfo.Update()

        ' The names and values are paired by position, so both arrays must keep the same length
        ' and order. RangeTgl goes with the date text, NamaPerusahaan with the company name, and
        ' MERAH with the flag.
        Dim pName() As String = {"RangeTgl", "NamaPerusahaan", "MERAH"}
        ' The range is sent as text shaped "dd/MM/yyyy - dd/MM/yyyy" from the two date editors.
        ' MERAH is "Y" when chkMerah is checked and "N" otherwise.
        Dim pVal() As String = {Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy"), (GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "")).ToString, CStr(IIf(chkMerah.Checked, "Y", "N"))}

        ' The layout file is loaded from the Report folder under the application's startup path,
        ' and the UID/AKHIR criteria built above are passed with it.
        ShowReportRibbon(Application.StartupPath & "\Report\LPiutangDagang2.repx", sKriteriaDetail, pName, pVal, "Print Piutang Dagang 2", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, eTipeKertas.HalfContinousForm, "", "", Nothing)

    End Sub

    Private Sub frmLapPiutangDagang2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the button icons from the main form's shared image list. It defaults the date range to
    ''' the first of the current month through now and puts focus on the first customer code.
    ''' </summary>
    Private Sub frmLapPiutangDagang2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5
        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7

        ' For example, opening the form on the 17th sets the range from the 1st of that month
        ' through the current moment.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        ' The branch label and fields stay hidden unless bAdaToko is set, which also decides where
        ' Enter on cboBatasan goes.
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapPiutangDagang2_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt's columns are NAMA, KODE, AL1, so sValues(1) is the customer code. Setting Text
    ''' then fires txtSupp_d_EditValueChanged, which shows the name.
    ''' </summary>
    Private Sub txtSupp_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus along the filter chain: customer from, customer to, salesman, invoice
    ''' from, invoice to, criteria, date from, date to, limit option, then the run button or the
    ''' branch field.
    ''' </summary>
    Private Sub txtSupp_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Return Then
            txtSupp_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        If e.KeyCode = Keys.Return Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The salesman prompt returns NAMA, KODE, so sValues(1) is the salesman code.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Each edit of the code looks up the salesman's name by KODE, with quotes doubled, and shows
    ''' it beside the code.
    ''' </summary>
    Private Sub txtSalesman_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = (GetFieldValue("MSALESMAN", "KODE='" & Replace(txtSalesman.Text, "'", "''") & "'", "NAMA", "")).ToString
    End Sub

    Private Sub txtSalesman_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        If e.KeyCode = Keys.Return Then
            txtFaktur_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT NAMA,KODE FROM MSALESMAN", "MSALESMAN", New String() {"Nama", "Kode"}, False, {"NAMA"}, {250, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' The invoice prompt lists sales invoices joined to customers, newest date first.
        ' sValues(0) is NO_FAKTUR because it is the first selected column. When bAdaToko is set,
        ' the list is limited to the current sToko and the fifth argument is passed as True.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, CBool(IIf(Not bAdaToko, False, True)), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Return Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, CBool(IIf(Not bAdaToko, False, True)), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, CBool(IIf(Not bAdaToko, False, True)), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        If e.KeyCode = Keys.Return Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(Not bAdaToko, "", "WHERE A.TOKO='" & sToko & "' "), "TBELIA", New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, CBool(IIf(Not bAdaToko, False, True)), {"TGL DESC", "NO_FAKTUR DESC"}, {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Return Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Return Then
            cboBatasan.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Without branches, Enter here runs the report at once. With branches, Enter moves to the
    ''' branch field, which then decides whether to run.
    ''' </summary>
    Private Sub cboBatasan_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboBatasan.KeyDown
        If e.KeyCode = Keys.Return Then
            If Not bAdaToko Then
                SimpleButton1.PerformClick()
            Else
                txtToko.Focus()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' F1 always opens the branch prompt. Enter opens the prompt when the field is empty and runs
    ''' the report only once a branch code is present.
    ''' </summary>
    Private Sub txtToko_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Return Then
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Return Then
            dtTgl_d.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only the date label changes here. Index 0 labels the range as transaction date and any other
    ''' index labels it as due date.
    ''' </summary>
    Private Sub cboKriteria_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    ''' <summary>
    ''' Shows the customer name for the typed code after a lookup on MPELANGGAN by KODE, with quotes
    ''' doubled. It fires both for typing and for prompt picks.
    ''' </summary>
    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        txtNamaPelanggan_d.Text = (GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtSupp_d.Text, "'", "''") & "'", "NAMA", "")).ToString
    End Sub

    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        txtNamaPelanggan_s.Text = (GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtSupp_s.Text, "'", "''") & "'", "NAMA", "")).ToString
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        txtNamaToko.Text = (GetFieldValue("MCABANG", "KODE='" & Replace(txtToko.Text, "'", "''") & "'", "NAMA", "")).ToString
    End Sub


    ''' <summary>
    ''' chkBeforePeriode is usable only for limit options 0 and 2. For any other option it is
    ''' unchecked before being disabled, so a check left over from an earlier choice does not carry
    ''' over.
    ''' </summary>
    Private Sub cboBatasan_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBatasan.SelectedIndexChanged
        If cboBatasan.SelectedIndex = 0 Or cboBatasan.SelectedIndex = 2 Then
            chkBeforePeriode.Enabled = True
        Else
            chkBeforePeriode.Checked = False
            chkBeforePeriode.Enabled = False
        End If
    End Sub


End Class
