' Collects criteria for a report, rebuilds the current user's rows in LPIUTANGDAGANG and opens the
' LPiutangDagang.repx layout filtered to those rows. The customer, salesman, invoice and branch
' fields share one pattern: F1 or the edit button opens ShowPrompt, the picked row comes back in
' the shared sValues array, and the field's EditValueChanged handler then fills the matching name
' box from its master table. Enter moves focus along a fixed chain of fields that ends at
' cboBatasan. From there the report runs at once, or, when bAdaToko is set, focus goes to txtToko
' first. The selected cboBatasan index decides both which rebuild routines run and which balance
' filter goes into the report's where clause.
Imports BELREVEX.CELLULAR

Partial Public Class frmLapPiutangDagang
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The current user's rows are emptied on every run before any branch below. If the user
        ' answers No to a prompt for criteria 1 or 3, nothing is rebuilt, and the report is not
        ' opened.
        ExecuteSQL("DELETE FROM LPIUTANGDAGANG WHERE UID='" & Replace(sUserName, "'", "''") & "'")
        ' Index 1 runs only NewSaldoAwal, and index 3 runs NewSaldoAwal then NewTempTable; both
        ' ask for confirmation first. Indexes 2 and 4 and every other index, including 0 and -1
        ' when nothing is selected, run only NewTempTable.
        If cboBatasan.SelectedIndex = 1 Then
            If MsgBox("Dibutuhkan waktu agak lama untuk menampilkan Saldo Awal." & vbCrLf & _
                          "Apakah ingin tetap dilanjutkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                NewSaldoAwal()
            Else
                Exit Sub
            End If
        ElseIf cboBatasan.SelectedIndex = 2 Then
            NewTempTable()
        ElseIf cboBatasan.SelectedIndex = 3 Then
            If MsgBox("Dibutuhkan waktu agak lama untuk menampilkan Saldo Awal." & vbCrLf & _
                          "Apakah ingin tetap dilanjutkan?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then
                NewSaldoAwal()
                NewTempTable()
            Else
                Exit Sub
            End If
        ElseIf cboBatasan.SelectedIndex = 4 Then
            NewTempTable()
        Else
            NewTempTable()
        End If

        ' Every report query is limited to the current user's UID, with quotes doubled so a name
        ' containing an apostrophe still forms valid SQL. The trailing space lets the AND clauses
        ' below be appended directly.
        Dim sWhere = "[UID]='" & Replace(sUserName, "'", "''") & "' "
        If cboBatasan.SelectedIndex = 2 Then
            ' Keeps only rows whose AKHIR is at least 1 or at most -1. For 0.4, FLOOR gives 0, and
            ' for -0.4, CEILING gives 0, so both are dropped. For 1.2, FLOOR is 1 and CEILING is
            ' 2, and for -1 both are -1, so those rows stay. Index 3 below uses the same test.
            sWhere = sWhere & "AND FLOOR([AKHIR])<>0 AND CEILING([AKHIR])<>0 "
        ElseIf cboBatasan.SelectedIndex = 3 Then
            sWhere = sWhere & "AND FLOOR([AKHIR])<>0 AND CEILING([AKHIR])<>0 "
        ElseIf cboBatasan.SelectedIndex = 4 Then
            ' Matches exact zero only, so a value such as 0.4 is shown neither here nor under
            ' indexes 2 and 3. Indexes 0 and 1 add no balance filter at all.
            sWhere = sWhere & "AND [AKHIR]=0 "
        End If

        frmProgress2.lblInfo.Text = "LOAD REPORT..."
        ' Update repaints the label at once, because the report load that follows keeps the UI
        ' thread busy and the new text would otherwise not appear until it finishes.
        frmProgress2.lblInfo.Update()

        ' sParam and sValue are parallel arrays: the name at each index is paired with the value
        ' at the same index, so adding a parameter means growing both arrays together.
        Dim sParam(2) As String
        sParam(0) = "RangeTgl"
        sParam(1) = "NamaPerusahaan"
        sParam(2) = "MERAH"
        Dim sValue(2) As String
        ' Shows the chosen period as two dd/MM/yyyy dates joined by " - ", start picker first.
        sValue(0) = Format(dtTgl_d.DateTime, "dd/MM/yyyy") & " - " & Format(dtTgl_s.DateTime, "dd/MM/yyyy")
        sValue(1) = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString
        ' The layout receives MERAH as the text Y or N, not as a Boolean.
        sValue(2) = CStr(IIf(chkMerah.Checked, "Y", "N"))

        ' The only filter passed to the layout is sWhere. Apart from the dates shown in RangeTgl,
        ' the customer, salesman, invoice and branch fields are not read in this handler.
        ShowReportRibbon(Application.StartupPath & "\Report\LPiutangDagang.repx", sWhere, _
                         sParam, sValue, "Print Piutang Dagang", _
                         False, True, "", "", Nothing, Nothing, eJTrans.Master, "", False, 1.0, _
                         eTipeKertas.HalfContinousForm, "", "", Nothing)
    End Sub
    ''' <summary>
    ''' A form-level KeyDown sees keys pressed inside child controls only when KeyPreview is on.
    ''' </summary>
    Private Sub frmLapPiutangDagang_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub frmLapPiutangDagang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SimpleButton1.ImageList = frmUtama.ToolbarImageList2
        SimpleButton1.ImageIndex = 5

        SimpleButton2.ImageList = frmUtama.ToolbarImageList2
        SimpleButton2.ImageIndex = 7
        ' Defaults the period to the first day of the current month through now. On the 17th, for
        ' example, the range runs from the 1st to the 17th, and Now keeps the time of day.
        dtTgl_d.DateTime = DateSerial(Now.Year, Now.Month, 1)
        dtTgl_s.DateTime = Now

        ' The branch label and fields are hidden first and shown only when bAdaToko is set. This
        ' matches cboBatasan_KeyDown, which sends Enter on to txtToko only in that case.
        lblToko.Visible = False
        txtToko.Visible = False
        txtNamaToko.Visible = False
        If bAdaToko Then
            lblToko.Visible = True
            txtToko.Visible = True
            txtNamaToko.Visible = True
        End If
        txtSupp_d.Focus()
    End Sub

    Private Sub frmLapPiutangDagang_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtSupp_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' ShowPrompt returns True only when a row is picked, and the chosen row's columns are then
        ' read from the shared sValues array. Index 1 is KODE, the second column of the query.
        ' Setting Text fires txtSupp_d_EditValueChanged, which fills the name box.
        If ShowPrompt("Prompt Supplier", _
        "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
        "MPELANGGAN", _
        New String() {"Nama", "Kode", "Alamat"}, _
        False, _
        New String() {"NAMA"}, _
        New Integer() {250, 100, 230}, _
        New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_d.KeyDown
        ' Enter steps to the next field in the chain, and F1 opens the same prompt as the edit
        ' button.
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
                  New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSupp_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_s.ButtonClick
        ' Same customer prompt as the start field; the picked KODE becomes the end of the code
        ' range.
        If ShowPrompt("Prompt Supplier", _
             "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
             "MPELANGGAN", _
             New String() {"Nama", "Kode", "Alamat"}, _
             False, _
             New String() {"NAMA"}, _
             New Integer() {250, 100, 230}, _
             New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_s.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSupp_s.KeyDown
        ' Enter continues to txtSalesman, and F1 repeats the button's prompt.
        If e.KeyCode = Keys.Enter Then
            txtSalesman.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", _
                "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", _
                "MPELANGGAN", _
                New String() {"Nama", "Kode", "Alamat"}, _
                False, _
                New String() {"NAMA"}, _
                New Integer() {250, 100, 230}, _
                New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtSalesman_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        ' Only NAMA and KODE are listed, so sValues(1) is again the KODE column.
        If ShowPrompt("Prompt Salesman", _
         "SELECT NAMA,KODE FROM MSALESMAN", _
         "MSALESMAN", _
         New String() {"Nama", "Kode"}, _
         False, _
         New String() {"NAMA"}, _
         New Integer() {250, 100}, _
         New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        ' Looks up the typed or picked code by KODE in MSALESMAN and shows its NAMA. It runs on
        ' each value change, so partial codes are looked up while typing as well.
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & Replace(txtSalesman.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSalesman_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSalesman.KeyDown
        ' Enter moves on to the first invoice field, and F1 opens the salesman list.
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
            New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSalesman.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' Lists invoices from TJUALA joined to MPELANGGAN, sorted by TGL DESC, then NO_FAKTUR
        ' DESC. With bAdaToko set, the list is limited to the branch in sToko, with quotes
        ' doubled, and the fifth argument becomes True. Without it there is no WHERE clause.
        ' sValues(0) is NO_FAKTUR, the first column.
        If ShowPrompt("Prompt Faktur", _
         CStr("SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
         IIf(Not bAdaToko, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' ")), _
         "TBELIA", _
         New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
         CBool(IIf(Not bAdaToko, False, True)), _
         New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
         New Integer() {150, 100, 100, 200, 100}, _
         New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_d.KeyDown
        ' Enter leads to the end invoice field, and F1 shows the same invoice list.
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", _
            CStr("SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
            IIf(Not bAdaToko, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' ")), _
            "TBELIA", _
            New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
            CBool(IIf(Not bAdaToko, False, True)), _
            New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
            New Integer() {150, 100, 100, 200, 100}, _
            New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub txtFaktur_s_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        ' Same invoice list as txtFaktur_d; the pick fills the end of the invoice range.
        If ShowPrompt("Prompt Faktur", _
             CStr("SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
             IIf(Not bAdaToko, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' ")), _
             "TBELIA", _
             New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
             CBool(IIf(Not bAdaToko, False, True)), _
             New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
             New Integer() {150, 100, 100, 200, 100}, _
             New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur_s.Text = sValues(0)
        End If
    End Sub

    Private Sub txtFaktur_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur_s.KeyDown
        ' Enter goes to cboKriteria, after which the chain returns to the date pickers.
        If e.KeyCode = Keys.Enter Then
            cboKriteria.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", _
             CStr("SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A INNER JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & _
             IIf(Not bAdaToko, "", "WHERE A.TOKO='" & Replace(sToko, "'", "''") & "' ")), _
             "TBELIA", _
             New String() {"No. Faktur", "Ref", "Tanggal", "Supplier", "Netto"}, _
             CBool(IIf(Not bAdaToko, False, True)), _
             New String() {"TGL DESC", "NO_FAKTUR DESC"}, _
             New Integer() {150, 100, 100, 200, 100}, _
             New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub dtTgl_d_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_d.KeyDown
        ' Enter continues to the end date.
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub

    Private Sub dtTgl_s_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtTgl_s.KeyDown
        ' Enter moves to cboBatasan, the last field of the chain shared by both layouts.
        If e.KeyCode = Keys.Enter Then
            cboBatasan.Focus()
        End If
    End Sub

    Private Sub cboBatasan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboBatasan.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Without branches, Enter runs the report through PerformClick, which raises
            ' SimpleButton1.Click as a mouse click would. With branches, the branch field comes
            ' first.
            If Not bAdaToko Then
                SimpleButton1.PerformClick()
            Else
                txtToko.Focus()
            End If
        End If
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' Branch prompt from MCABANG, where sValues(1) is KODE. Setting Text triggers
        ' txtToko_EditValueChanged, which fills txtNamaToko.
        If ShowPrompt("Prompt Cabang", _
        "SELECT NAMA,KODE,AL1 FROM MCABANG", _
        "MCABANG", _
        New String() {"Nama", "Kode", "Alamat"}, _
        False, _
        New String() {"NAMA"}, _
        New Integer() {200, 100, 200}, _
        New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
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
            New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtToko.Text = sValues(1)
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter on an empty branch field opens the prompt instead of running the report, so
            ' this key path never runs it with an empty branch code. Once a code is present, Enter
            ' runs the report.
            If txtToko.Text = "" Then
                If ShowPrompt("Prompt Cabang", _
           "SELECT NAMA,KODE,AL1 FROM MCABANG", _
           "MCABANG", _
           New String() {"Nama", "Kode", "Alamat"}, _
           False, _
           New String() {"NAMA"}, _
           New Integer() {200, 100, 200}, _
           New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtToko.Text = sValues(1)
                End If
            Else
                SimpleButton1.PerformClick()
            End If
        End If
    End Sub

    Private Sub cboKriteria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboKriteria.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter wraps back to dtTgl_d, continuing the chain toward cboBatasan.
            dtTgl_d.Focus()
        End If
    End Sub

    Private Sub cboKriteria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKriteria.SelectedIndexChanged
        ' Index 0 labels the period "Tanggal :", and any other index labels it "Jatuh Tempo :".
        ' Only the label changes here, not the pickers.
        If cboKriteria.SelectedIndex = 0 Then
            LabelControl6.Text = "Tanggal :"
        Else
            LabelControl6.Text = "Jatuh Tempo :"
        End If
    End Sub

    Private Sub txtSupp_d_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_d.EditValueChanged
        ' Fills the start customer's name from MPELANGGAN by KODE, with quotes doubled in the
        ' code. It runs whenever the code changes, including when a prompt sets it.
        txtNamaPelanggan_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtSupp_d.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_s_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp_s.EditValueChanged
        ' Same lookup for the end of the customer range.
        txtNamaPelanggan_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & Replace(txtSupp_s.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Looks up the branch name in MCABANG by the entered KODE.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & Replace(txtToko.Text, "'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub cboBatasan_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBatasan.SelectedIndexChanged
        ' chkBeforePeriode can be changed only for indexes 0 and 2. For any other index it is
        ' cleared before being disabled, so a tick left from an earlier choice does not stay set
        ' while the box cannot be changed.
        If cboBatasan.SelectedIndex = 0 Or cboBatasan.SelectedIndex = 2 Then
            chkBeforePeriode.Enabled = True
        Else
            chkBeforePeriode.Checked = False
            chkBeforePeriode.Enabled = False
        End If
    End Sub
End Class
