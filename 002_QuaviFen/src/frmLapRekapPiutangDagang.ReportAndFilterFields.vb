' Builds a receivables recap report for the current user. SimpleButton1 clears this user's rows in
' LPIUTANGDAGANG, runs the rebuild routine or routines chosen by cboBatasan, and then opens the
' LRekapPiutangDagang layout with a filter on UID, and in some cases on AKHIR. The other handlers
' fill the filter fields: a button click or F1 opens a lookup prompt over MPELANGGAN, TBELIA,
' MCABANG or MSALESMAN and copies the chosen value into the box, and each code box's change
' handler looks up the matching name. Enter moves focus along a fixed chain of fields that ends by
' clicking SimpleButton1, so the whole report can be run from the keyboard.
Imports BELREVEX
Partial Public Class frmLapRekapPiutangDagang
  Inherits DevExpress.XtraEditors.XtraForm

  Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click

    ' This delete removes only the current user's rows, so other users' rows stay in place.
    ' It must run before the rebuild steps below, or their rows would be added to those from an
    ' earlier run.
    CELLULAR.ExecuteSQL("DELETE FROM LPIUTANGDAGANG WHERE UID='" + SqlText(sUserName) + "'")

    ' The cboBatasan index decides which rebuild routines fill the table. Index 1 runs
    ' NewSaldoAwal alone, index 3 runs NewSaldoAwal and then NewTempTable, and every other index,
    ' including 0, 2 and 4, runs NewTempTable alone.
    If cboBatasan.SelectedIndex = 1 Then
      NewSaldoAwal()
    ElseIf cboBatasan.SelectedIndex = 2 Then
      NewTempTable()
    ElseIf cboBatasan.SelectedIndex = 3 Then
      NewSaldoAwal()
      NewTempTable()
    ElseIf cboBatasan.SelectedIndex = 4 Then
      NewTempTable()
    Else
      NewTempTable()
    End If

    ' The filter always starts with the user's UID, so the report shows only the rows rebuilt
    ' above for this user and never rows left by other users.
    Dim sFilter As String
    sFilter = "[UID]='" + SqlText(sUserName) + "'"

    ' Indexes 2 and 3 keep only rows with a nonzero AKHIR, and index 4 keeps only rows where AKHIR
    ' is zero. Indexes 0 and 1 add no AKHIR condition, so every row for the user is shown.
    If cboBatasan.SelectedIndex = 2 Then
      sFilter += "AND [AKHIR]<>0 "
    ElseIf cboBatasan.SelectedIndex = 3 Then
      sFilter += "AND [AKHIR]<>0 "
    ElseIf cboBatasan.SelectedIndex = 4 Then
      sFilter += "AND [AKHIR]=0 "
    End If

    ' Update repaints the label at once, so the new text appears before the report call below
    ' starts and keeps the UI thread busy.
    frmProgress2.lblInfo.Text = "LOAD REPORT..."
    frmProgress2.lblInfo.Update()

    ' Each caption name pairs by position with the value at the same index in asValue.
    Dim asCaption As String() = New String() {"RangeTgl", "NamaPerusahaan"}
    ' RangeTgl joins the two picker dates, each formatted as dd/MM/yyyy, with " - " between them.
    ' NamaPerusahaan is read from MSYSTEM with an empty condition, and the default empty string is
    ' used when no value is found.
    Dim asValue As String() = New String() {Format(dtTgl_d.DateTime, "dd/MM/yyyy") + " - " + Format(dtTgl_s.DateTime, "dd/MM/yyyy"), CELLULAR.GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString()}
    ' The report path is built from the application's startup folder, so the Report folder must
    ' sit next to the executable. The UID and AKHIR filter built above is passed in here.
    ShowReportRibbon(Application.StartupPath + "\Report\LRekapPiutangDagang.repx", sFilter, asCaption, asValue, "Print Rekap Piutang Dagang", False, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.Master, "", False, 1.0, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
  End Sub

  Private Sub frmLapRekapPiutangDagang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Escape closes the form from any control, since this handler is attached to the form itself.
    If e.KeyCode = Keys.Escape Then
      Close()
    End If
  End Sub

  Private Sub frmLapRekapPiutangDagang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    SimpleButton1.ImageList = frmUtama.ToolbarImageList2
    SimpleButton1.ImageIndex = 5
    SimpleButton2.ImageList = frmUtama.ToolbarImageList2
    SimpleButton2.ImageIndex = 7

    ' The date range opens as the current month up to now. For example, on day 17 of a month the
    ' range starts on day 1 of that month and ends today.
    dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
    dtTgl_s.DateTime = Now

    ' The branch controls start hidden and are shown only when bAdaToko is set. The Enter handling
    ' on cboBatasan relies on this: without branches the chain skips txtToko.
    lblToko.Visible = False
    txtToko.Visible = False
    txtNamaToko.Visible = False
    If bAdaToko Then
      lblToko.Visible = True
      txtToko.Visible = True
      txtNamaToko.Visible = True
    End If

    ' Focus starts on txtSupp_d, the first field of the Enter chain.
    txtSupp_d.Focus()
  End Sub

  Private Sub frmLapRekapPiutangDagang_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

  End Sub

  Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
    Me.Close()
  End Sub

  ''' <summary>
  ''' The prompt lists NAMA, KODE and AL1. Index 1 of sValues lines up with KODE in that SELECT
  ''' list, so the box receives the code, and its change handler then fills in the name.
  ''' </summary>
  Private Sub txtSupp_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
    If ShowPrompt("Prompt Supplier", _
                    "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                    "MPELANGGAN", _
                    New String() {"Nama", "Kode", "Alamat"}, _
                    False, _
                    New String() {"NAMA"}, _
                    New Integer() {250, 100, 230}, _
                    New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
      txtSupp_d.Text = sValues(1)
    End If
  End Sub

  Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
    ' Enter advances to txtSupp_s, and F1 opens the same customer prompt as the button.
    If e.KeyCode = Keys.Enter Then
      txtSupp_s.Focus()
    ElseIf e.KeyCode = Keys.F1 Then
      If ShowPrompt("Prompt Supplier", _
                    "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                    "MPELANGGAN", _
                    New String() {"Nama", "Kode", "Alamat"}, _
                    False, _
                    New String() {"NAMA"}, _
                    New Integer() {250, 100, 230}, _
                    New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
        txtSupp_d.Text = sValues(1)
      End If
    End If
  End Sub

  Private Sub txtSupp_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
    If ShowPrompt("Prompt Supplier", _
                    "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                    "MPELANGGAN", _
                    New String() {"Nama", "Kode", "Alamat"}, _
                    False, _
                    New String() {"NAMA"}, _
                    New Integer() {250, 100, 230}, _
                    New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
      txtSupp_s.Text = sValues(1)
    End If
  End Sub

  Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
    ' The Enter chain continues from the customer range to the invoice range.
    If e.KeyCode = Keys.Enter Then
      txtFaktur_d.Focus()
    ElseIf e.KeyCode = Keys.F1 Then
      If ShowPrompt("Prompt Supplier", _
                    "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                    "MPELANGGAN", _
                    New String() {"Nama", "Kode", "Alamat"}, _
                    False, _
                    New String() {"NAMA"}, _
                    New Integer() {250, 100, 230}, _
                    New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
        txtSupp_s.Text = sValues(1)
      End If
    End If
  End Sub

  Private Sub txtFaktur_d_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
    ' When bAdaToko is set, the invoice list is narrowed to rows whose TOKO equals sToko, and the
    ' same flag is passed as the fifth argument. The list is ordered by newest date first and then
    ' by invoice number, descending.
    If ShowPrompt("Prompt Faktur", _
                 "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + SqlText(sToko) + "' "), _
                 "TBELIA", _
                 New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                 IIf(bAdaToko = False, False, True), _
                 New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                 New Integer() {150, 100, 100, 200, 100}, _
                 New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
      ' Index 0 matches NO_FAKTUR, the first column of the invoice query, so the box receives the
      ' invoice number and not the reference.
      txtFaktur_d.Text = sValues(0)
    End If
  End Sub

  Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
    If e.KeyCode = Keys.Enter Then
      txtFaktur_s.Focus()
    ElseIf e.KeyCode = Keys.F1 Then

      ' F1 repeats the button's invoice prompt, with the same sToko condition when branches are in
      ' use.
      If ShowPrompt("Prompt Faktur", _
               "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + SqlText(sToko) + "' "), _
               "TBELIA", _
               New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
               IIf(bAdaToko = False, False, True), _
               New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
               New Integer() {150, 100, 100, 200, 100}, _
               New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
        txtFaktur_d.Text = sValues(0)
      End If
    End If
  End Sub

  Private Sub txtFaktur_s_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
    If ShowPrompt("Prompt Faktur", _
                "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + SqlText(sToko) + "' "), _
                "TBELIA", _
                New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                IIf(bAdaToko = False, False, True), _
                New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                New Integer() {150, 100, 100, 200, 100}, _
                New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
      txtFaktur_s.Text = sValues(0)
    End If
  End Sub

  Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
    If e.KeyCode = Keys.Enter Then
      ' After the invoice range, Enter moves to the criteria box. That box then leads to the date
      ' pickers, so the chain runs dtTgl_d, dtTgl_s, cboBatasan.
      cboKriteria.Focus()
    ElseIf e.KeyCode = Keys.F1 Then
      If ShowPrompt("Prompt Faktur", _
                "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TBELIA A INNER JOIN MSUPPLIER B ON A.SUPP=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" + SqlText(sToko) + "' "), _
                "TBELIA", _
                New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
                IIf(bAdaToko = False, False, True), _
                New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
                New Integer() {150, 100, 100, 200, 100}, _
                New Boolean() {True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
        txtFaktur_s.Text = sValues(0)
      End If
    End If
  End Sub

  Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
    If e.KeyCode = Keys.Enter Then
      dtTgl_s.Focus()
    End If
  End Sub

  Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
    If e.KeyCode = Keys.Enter Then
      ' The end date leads to cboBatasan, which is the last field when there are no branches.
      cboBatasan.Focus()
    End If
  End Sub

  Private Sub cboBatasan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBatasan.KeyDown
    If e.KeyCode = Keys.Enter Then
      ' Without branches, Enter on cboBatasan runs the report directly. With branches, it first
      ' moves to txtToko.
      If bAdaToko = False Then
        SimpleButton1.PerformClick()
      Else
        txtToko.Focus()
      End If
    End If
  End Sub

  Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
    ' Index 1 of sValues lines up with KODE from MCABANG, which is the code that the txtToko
    ' change handler looks up by.
    If ShowPrompt("Prompt Cabang", _
               "SELECT NAMA,KODE,AL1 FROM MCABANG", _
               "MCABANG", _
               New String() {"Nama", "Kode", "Alamat"}, _
               False, _
               New String() {"NAMA"}, _
               New Integer() {200, 100, 200}, _
               New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

      txtToko.Text = sValues(1)
    End If
  End Sub

  Private Sub txtToko_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtToko.KeyDown
    If e.KeyCode = Keys.F1 Then
      If ShowPrompt("Prompt Cabang", _
               "SELECT NAMA,KODE,AL1 FROM MCABANG", _
               "MCABANG", _
               New String() {"Nama", "Kode", "Alamat"}, _
               False, _
               New String() {"NAMA"}, _
               New Integer() {200, 100, 200}, _
               New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

        txtToko.Text = sValues(1)

      End If
    ElseIf e.KeyCode = Keys.Enter Then
      ' An empty branch box opens the prompt on Enter instead of running the report. Enter on a
      ' filled box clicks SimpleButton1, so running the report with branches needs one Enter after
      ' a branch is picked.
      If txtToko.Text = "" Then
        If ShowPrompt("Prompt Cabang", _
                "SELECT NAMA,KODE,AL1 FROM MCABANG", _
                "MCABANG", _
                New String() {"Nama", "Kode", "Alamat"}, _
                False, _
                New String() {"NAMA"}, _
                New Integer() {200, 100, 200}, _
                New Boolean() {True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then

          txtToko.Text = sValues(1)
        End If
      Else
        SimpleButton1.PerformClick()
      End If

    End If
  End Sub

  Private Sub cboKriteria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
    If e.KeyCode = Keys.Enter Then
      dtTgl_d.Focus()
    End If
  End Sub

  Private Sub cboKriteria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
    ' Index 0 labels the date range as invoice date, and any other index labels it as due date.
    ' Only the label text changes here.
    If cboKriteria.SelectedIndex = 0 Then
      LabelControl6.Text = "Tanggal :"
    Else
      LabelControl6.Text = "Jatuh Tempo :"
    End If
  End Sub

  Private Sub txtPelanggan_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
    ' Each edit reloads the name by KODE. A code with no match gives the empty default, which
    ' clears the name box.
    txtNamaPelanggan_d.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" + SqlText(txtSupp_d.Text) + "'", "NAMA", "").ToString
  End Sub

  Private Sub txtPelanggan_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
    txtNamaPelanggan_s.Text = CELLULAR.GetFieldValue("MPELANGGAN", "KODE='" + SqlText(txtSupp_s.Text) + "'", "NAMA", "").ToString
  End Sub

  Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
    ' The branch name is looked up in MCABANG the same way, and it is cleared when the code has no
    ' match.
    txtNamaToko.Text = CELLULAR.GetFieldValue("MCABANG", "KODE='" + SqlText(txtToko.Text) + "'", "NAMA", "").ToString
  End Sub

  Private Sub txtSalesman_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
    ' The salesman prompt has only NAMA and KODE, so index 1 again takes the code.
    If ShowPrompt("Prompt Salesman", _
               "SELECT NAMA,KODE FROM MSALESMAN", _
               "MSALESMAN", _
               New String() {"Nama", "Kode"}, _
               False, _
               New String() {"NAMA"}, _
               New Integer() {250, 100}, _
               New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
      txtSalesman.Text = sValues(1)
    End If
  End Sub

  Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
    ' The salesman name follows the code from MSALESMAN, and it is empty when the code has no
    ' match.
    txtNamaSalesman.Text = CELLULAR.GetFieldValue("MSALESMAN", "KODE='" + SqlText(txtSalesman.Text) + "'", "NAMA", "").ToString
  End Sub

  Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
    ' Enter from txtSalesman jumps to txtFaktur_d, joining the main chain at the invoice range.
    If e.KeyCode = Keys.Enter Then
      txtFaktur_d.Focus()
    ElseIf e.KeyCode = Keys.F1 Then
      If ShowPrompt("Prompt Faktur", _
                   "SELECT NAMA,KODE FROM MSALESMAN", _
                   "MSALESMAN", _
                   New String() {"Nama", "Kode"}, _
                   False, _
                   New String() {"NAMA"}, _
                   New Integer() {250, 100}, _
                   New Boolean() {True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
        txtSalesman.Text = sValues(1)
      End If
    End If
  End Sub
End Class
