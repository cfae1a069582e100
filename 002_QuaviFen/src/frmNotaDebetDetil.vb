''' <summary>
''' Captures one line of a debit note for the header form frmNotaDebet: a supplier, an open document
''' against that supplier, a payment type, a note and an amount. RefreshData either loads an
''' existing TNOTADEBETB row (the record picked by the shared sRecordNumber) or starts an empty
''' entry. bEdit records which of the two happened. The supplier and document prompts build a MySQL
''' union of several document tables, each netted against amounts already in TNOTADEBETB, so that
''' only balances still open are offered. SimpanData inserts a new row or, when editing, updates
''' only the note, then closes the form; closing makes frmNotaDebet reload its grid for the current
''' voucher.
''' </summary>
Public Class frmNotaDebetDetil
    ''' <summary>
    ''' True once RefreshData has loaded an existing row. SimpanData then issues an UPDATE of KET
    ''' only, instead of an INSERT.
    ''' </summary>
    Dim bEdit As Boolean = False

    Private Sub frmNotaDebetDetil_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires on every reactivation, not only the first. Focus therefore returns to
        ' the supplier box each time the form regains activation, for example after a modal prompt
        ' closes.
        txtSupp.Focus()
    End Sub

    Private Sub frmNotaDebetDetil_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close, whether by save, Escape or the exit button. The parent grid is
        ' always re-read for the voucher in frmNotaDebet.txtVoucher.
        frmNotaDebet.RefreshGrid(frmNotaDebet.txtVoucher.Text)
    End Sub

    Private Sub frmNotaDebetDetil_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' This only fires for keys that reach the form itself, so it depends on the form receiving
        ' key events before its child controls.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmNotaDebetDetil_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        cmdSimpan.ImageList = frmUtama.ToolbarImageList2
        cmdSimpan.ImageIndex = 6
        cmdKeluar.ImageList = frmUtama.ToolbarImageList2
        cmdKeluar.ImageIndex = 7

        ' Decides between a new and an edit session, so it must run after the controls exist. That
        ' is why it sits in Load.
        Call RefreshData()
    End Sub

    ''' <summary>
    ''' Resets the entry fields for a new line. The name labels are refreshed by their own
    ''' EditValueChanged handlers, and the dates are left unchanged.
    ''' </summary>
    Private Sub ClearForm()
        txtSupp.Text = ""
        txtFaktur.Text = ""
        txtTipeBayar.Text = ""
        txtKet.Text = ""
        txtSaldo.Value = 0
        txtDK.Value = 0
    End Sub

    ''' <summary>
    ''' Passing True leaves the entry fields editable and enables SimpleButton1. Passing False makes
    ''' them read-only and disables that button. The balance box is disabled and the save button
    ''' enabled in both cases.
    ''' </summary>
    Private Sub ControlLocked(ByVal blocked As Boolean)
        txtSupp.Properties.ReadOnly = Not blocked
        txtFaktur.Properties.ReadOnly = Not blocked
        txtTipeBayar.Properties.ReadOnly = Not blocked
        txtKet.Properties.ReadOnly = Not blocked
        txtSaldo.Enabled = False
        txtDK.Properties.ReadOnly = Not blocked
        cmdSimpan.Enabled = True
        SimpleButton1.Enabled = blocked
    End Sub

    ''' <summary>
    ''' Chooses new versus edit mode from the global sRecordNumber. Errors from the query or the
    ''' conversions are reported in a message box and leave the form as it was.
    ''' </summary>
    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TNOTADEBETB "
            If sRecordNumber = "" Then
                ' With no record number, WHERE 1=0 still returns the table's columns but no rows.
                ' That sends the code into the empty-entry branch below.
                sSQL = sSQL & "WHERE 1=0"
            Else
                ' sRecordNumber is inserted unquoted, so it must hold a bare numeric RECNUM.
                sSQL = sSQL & "WHERE(RECNUM = " & sRecordNumber & ")"
            End If

            Dim _dSet As New DataSet
            _dSet = GetDataSet("TNOTADEBETB", sSQL)

            ' Only the first matching row is used. SALDO_HUTANG and DK are converted to Double, so
            ' a NULL in either column would raise and be caught below.
            If _dSet.Tables("TNOTADEBETB").Rows.Count > 0 Then
                txtSupp.Text = _dSet.Tables("TNOTADEBETB").Rows(0).Item("SUPP").ToString
                txtFaktur.Text = _dSet.Tables("TNOTADEBETB").Rows(0).Item("NO_FAKTUR").ToString
                txtTipeBayar.Text = _dSet.Tables("TNOTADEBETB").Rows(0).Item("TIPE_BAYAR").ToString
                txtKet.Text = _dSet.Tables("TNOTADEBETB").Rows(0).Item("KET").ToString
                txtSaldo.Value = CType(_dSet.Tables("TNOTADEBETB").Rows(0).Item("SALDO_HUTANG"), Double)
                txtDK.Value = CType(_dSet.Tables("TNOTADEBETB").Rows(0).Item("DK"), Double)

                ' An existing line is locked, except for the note. That matches SimpanData, which
                ' in edit mode writes only KET.
                ControlLocked(False)
                txtKet.Properties.ReadOnly = False
                bEdit = True
            Else
                ' No row was found, so the form is treated as a new line: fields are cleared,
                ' unlocked, and saving will INSERT.
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    Private Sub txtSupp_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp.ButtonClick
        ' Lookup buttons do nothing while the field is read-only, which is always the case in edit
        ' mode.
        If txtSupp.Properties.ReadOnly Then Exit Sub

        ' The grid's column order is NAMA, KODE, AL1, so sValues(1) is the supplier code. Setting
        ' it fires txtSupp_EditValueChanged, which fills in the name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, ModuleProject.eJTrans.Master, "", "") Then
            txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSupp.EditValueChanged
        ' An unknown code yields the empty default, so the name box simply goes blank instead of
        ' raising an error.
        txtNamaSupp.Text = GetFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtFaktur_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur.ButtonClick
        If txtFaktur.Properties.ReadOnly Then Exit Sub

        ' Each union member yields NO_FAKTUR, REF, TGL, JTGL, NETTO and DK, where DK is the sum
        ' already recorded in TNOTADEBETB for that document. Remaining balance is NETTO minus DK;
        ' SALDO shows it negated. For example, NETTO 500000 and DK 200000 give SALDO -300000.
        sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DK) * -1 AS SALDO FROM (" & vbCrLf
        ' When bMultiToko is set, rows are limited to one store. That store is the header's
        ' txtToko when bAdaToko is set, otherwise the global sToko. The refund part below has no
        ' store filter.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TRETURBELIA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.TOKO='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' Refund notes are totalled from their TREFUNDBELIB lines first and then joined to
        ' TNOTADEBETB. Because of the inner join, a refund with no detail lines never appears. TGL
        ' doubles as the due date.
        sSQL = sSQL & "SELECT TB1.*,IFNULL(SUM(B.DK),0) AS DK FROM(" & vbCrLf
        sSQL = sSQL & "SELECT A.NO_NOTA AS NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,IFNULL(SUM(TREFUNDBELIB.TOTAL),0) AS NETTO" & vbCrLf
        sSQL = sSQL & "FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB ON A.NO_NOTA=TREFUNDBELIB.NO_NOTA" & vbCrLf
        sSQL = sSQL & "WHERE A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL" & vbCrLf
        sSQL = sSQL & ") TB1 LEFT JOIN TNOTADEBETB B ON TB1.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "GROUP BY TB1.NO_FAKTUR,TB1.REF,TB1.TGL,TB1.JTGL" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' Only rows with negative NETTO are taken, and they are flipped to positive. For example,
        ' NETTO -150000 becomes 150000 and is then treated like the other documents.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO*-1 AS NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TTERIMARETUR2A A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "' AND A.NETTO<0" & vbCrLf
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TTERIMAUANGA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.TOKO='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
        ' The service deduction documents are added only for the CABANG and CABANG_ONLINE
        ' versions. Other versions never offer them.
        Select Case sVersi
            Case eVersi.CABANG, eVersi.CABANG_ONLINE
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO,SUM(TA.DK) AS DK FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,IFNULL(A.NILAI_PR,0) AS NETTO,IFNULL(B.DK,0) AS DK FROM TPOTONGNOTASERVICE2 A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
                ' Deductions with a zero or negative NILAI_PR are dropped before grouping.
                sSQL = sSQL & ") TA WHERE TA.NETTO>0 GROUP BY TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO " & vbCrLf
        End Select
        ' Fully settled documents, where NETTO equals DK, are hidden. Overpaid ones, where the
        ' difference is non-zero in either direction, still show.
        sSQL = sSQL & ") TBA WHERE (TBA.NETTO-TBA.DK) <> 0 " & vbCrLf
        If ShowPrompt("Prompt Faktur", sSQL, "TBELIA", New String() {"No. Faktur", "Ref.", "Tanggal", "Jatuh Tempo", "Saldo"}, False, New String() {"JTGL"}, New Integer() {150, 150, 100, 150, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' Grid column 0 is the document number and column 4 is SALDO. Setting txtFaktur fires
            ' txtFaktur_EditValueChanged, which fills the two date boxes.
            txtFaktur.Text = sValues(0)
            txtSaldo.Value = CType(sValues(4), Double)
        End If
    End Sub

    Private Sub txtFaktur_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFaktur.EditValueChanged
        ' Ambil tanggal faktur
        If txtFaktur.Text <> "" Then
            ' The number is searched table by table and the first match wins, so the same number
            ' in two tables takes its dates from the earlier one. Only TRETURBELIA provides a
            ' separate due date.
            If bValidFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = CDate(GetFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString)
                dtJTGL.DateTime = CDate(GetFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "JTGL", "").ToString)
            ElseIf bValidFieldValue("TREFUNDBELIA", "NO_NOTA='" & SqlStr(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = CDate(GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString)
                ' Refund notes have no due date here, so both boxes receive the note's TGL.
                dtJTGL.DateTime = CDate(GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString)
            ElseIf bValidFieldValue("TTERIMARETUR2A", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = CDate(GetFieldValue("TTERIMARETUR2A", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString)
                dtJTGL.DateTime = dtTgl.DateTime
            ElseIf bValidFieldValue("TTERIMAUANGA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = CDate(GetFieldValue("TTERIMAUANGA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString)
                dtJTGL.DateTime = dtTgl.DateTime
            Else
                ' A number found in none of the four tables gets dates from TPOTONGNOTASERVICE2,
                ' but only in the branch versions. Otherwise the dates keep their previous values.
                Select Case sVersi
                    Case eVersi.CABANG, eVersi.CABANG_ONLINE
                        dtTgl.DateTime = CDate(GetFieldValue("TPOTONGNOTASERVICE2", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString)
                        dtJTGL.DateTime = CDate(GetFieldValue("TPOTONGNOTASERVICE2", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString)
                End Select
            End If
        End If
    End Sub

    Private Sub cmdSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSimpan.Click
        Call SimpanData()
    End Sub

    Private Sub SimpanData()
        ' The checks run in a fixed order, and each one stops at the first failure with focus on
        ' the offending field.
        If txtSupp.Text = "" Then
            MsgBox("Supplier tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
            txtSupp.Focus()
            Exit Sub
        End If

        If txtFaktur.Text = "" Then
            MsgBox("Faktur tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
            txtFaktur.Focus()
            Exit Sub
        End If

        If txtDK.Value = 0 Then
            MsgBox("Jumlah Nota D/K harus di isi.", MsgBoxStyle.Information, "Pesan")
            txtDK.Focus()
            Exit Sub
        End If

        If txtTipeBayar.Text = "" Then
            MsgBox("Tipe Bayar tidak boleh kosong", MsgBoxStyle.Information)
            txtTipeBayar.Focus()
            Exit Sub
        End If

        ' A row in MLOGIN_TIPEBAYAR for this user and code causes rejection. This matches the
        ' payment-type prompt, which lists only codes that have no such row for the user.
        If bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & SqlStr(sUserName) & "' AND KODE='" & SqlStr(txtTipeBayar.Text) & "'") Then
            MsgBox("Tipe bayar tidak terdaftar untuk user anda.", MsgBoxStyle.Information, "Pesan")
            txtTipeBayar.Focus()
            Exit Sub
        End If

        ' SALDO is the negated open balance, so the amount may not exceed minus SALDO. For
        ' example, SALDO -300000 allows at most 300000. A positive SALDO makes every positive
        ' amount fail.
        If txtDK.Value > (txtSaldo.Value * -1) Then
            MsgBox("Pembayaran tidak bisa lebih besar dari saldo hutang", MsgBoxStyle.Information)
            txtDK.Focus()
            Exit Sub
        End If

        ' The document date, filled by txtFaktur_EditValueChanged, must not fall after the
        ' header's date. Equal dates pass.
        If dtTgl.DateTime.Date > frmNotaDebet.dtTgl.DateTime.Date Then
            MsgBox("Tanggal Nota Debet harus lebih besar dari tanggal faktur...", MsgBoxStyle.Information)
            Exit Sub
        End If

        If bEdit Then
            ' The edit path changes only the note. The row is located by voucher and document
            ' number, not by the RECNUM that RefreshData loaded.
            sSQL = "UPDATE TNOTADEBETB SET KET='" & SqlStr(txtKet.Text) & "' WHERE VOUCHER='" & SqlStr(frmNotaDebet.txtVoucher.Text) & "' AND NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
        Else
            sSQL = "INSERT INTO TNOTADEBETB(VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_HUTANG,DK,KET,TGL_A,REF_A,TGL_INPUT,INPOS_TB) VALUES ("
            ' TGL stores the document date from dtTgl, not the header date.
            sSQL = sSQL & "'" & SqlStr(frmNotaDebet.txtVoucher.Text) & "','" & SqlStr(txtSupp.Text) & "','" & SqlStr(txtNamaSupp.Text) & "','" & SqlStr(txtFaktur.Text) & "','" & Format(dtTgl.DateTime, "yyyy/MM/dd HH:mm:ss") & "',"
            ' Amounts are formatted with InvariantCulture so the decimal separator is always a
            ' period, whatever the regional settings. TGL_A and TGL_INPUT both take the header
            ' date. INPOS_TB comes from GetInposTB for the chosen payment type and that date.
            sSQL = sSQL & "'" & SqlStr(txtTipeBayar.Text) & "'," & txtSaldo.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtDK.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlStr(txtKet.Text) & "','" & frmNotaDebet.dtTgl.DateTime.ToString("yyyy/MM/dd") & "','" & SqlStr(frmNotaDebet.txtRef.Text) & "','" & frmNotaDebet.dtTgl.DateTime.ToString("yyyy/MM/dd") & "','" & SqlStr(CStr(GetInposTB(txtTipeBayar.Text, frmNotaDebet.dtTgl.DateTime))) & "')"
            ExecuteSQL(sSQL)
        End If

        ' Runs after both the insert and the update paths, so the supplier's credit figure is
        ' recalculated even when only the note changed.
        UpdateBatasKreditSupplier(txtSupp.Text)

        ControlLocked(False)
        ' Closing triggers FormClosed, which refreshes the parent grid so the new or changed line
        ' appears.
        Call Me.Close()
    End Sub

    Private Sub cmdKeluar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKeluar.Click
        Call Me.Close()
    End Sub

    Private Sub txtBayar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDK.GotFocus
        ' Every time the amount box gains focus, it is overwritten with the full remaining
        ' balance, minus SALDO. A value typed earlier is lost if the user leaves the box and comes
        ' back.
        txtDK.Value = (txtSaldo.Value * -1)
    End Sub

    Private Sub cboTipeBayar_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If txtTipeBayar.Properties.ReadOnly Then Exit Sub

        ' The LEFT JOIN with the IS NULL test lists only payment types without an MLOGIN_TIPEBAYAR
        ' row for the current user. sValues(1) is KODE.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlStr(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub cboTipeBayar_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTipeBayar.EditValueChanged
        ' Fills in the payment type's name, or leaves it blank when the code is unknown.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSupp.KeyDown
        If txtSupp.Properties.ReadOnly Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            ' Enter on an empty or unknown code opens the prompt. A valid code moves focus on to
            ' the document field.
            If txtSupp.Text = "" Or Not bValidFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp.Text) & "'") Then
                If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, ModuleProject.eJTrans.Master, "", "") Then
                    txtSupp.Text = sValues(1)
                End If
            Else
                txtFaktur.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 always opens the prompt, whether or not the current code is valid.
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.SUPPLIER, ModuleProject.eJTrans.Master, "", "") Then txtSupp.Text = sValues(1)
        End If
    End Sub

    Private Sub txtFaktur_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtFaktur.KeyDown
        If txtFaktur.Properties.ReadOnly Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            ' IIf evaluates all of its arguments, so every bValidFieldValue call here runs, most
            ' of them twice. The combined result is true when the number exists in any of the five
            ' tables. TPOTONGNOTASERVICE2 is checked here regardless of version.
            If txtFaktur.Text = "" Or Not IIf(bValidFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"), bValidFieldValue("TRETURBELIA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"), IIf(bValidFieldValue("TREFUNDBELIA", "NO_NOTA='" & SqlStr(txtFaktur.Text) & "'"), bValidFieldValue("TREFUNDBELIA", "NO_NOTA='" & SqlStr(txtFaktur.Text) & "'"), IIf(bValidFieldValue("TPOTONGNOTASERVICE2", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"), bValidFieldValue("TPOTONGNOTASERVICE2", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"), IIf(bValidFieldValue("TTERIMARETUR2A", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"), bValidFieldValue("TTERIMARETUR2A", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"), bValidFieldValue("TTERIMAUANGA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"))))) Then
                sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DK) * -1 AS SALDO FROM (" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TRETURBELIA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.TOKO='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT TB1.*,IFNULL(SUM(B.DK),0) AS DK FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_NOTA AS NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,IFNULL(SUM(TREFUNDBELIB.TOTAL),0) AS NETTO" & vbCrLf
                sSQL = sSQL & "FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB ON A.NO_NOTA=TREFUNDBELIB.NO_NOTA" & vbCrLf
                sSQL = sSQL & "WHERE A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL" & vbCrLf
                sSQL = sSQL & ") TB1 LEFT JOIN TNOTADEBETB B ON TB1.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "GROUP BY TB1.NO_FAKTUR,TB1.REF,TB1.TGL,TB1.JTGL" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO*-1 AS NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TTERIMARETUR2A A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "' AND A.NETTO<0" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TTERIMAUANGA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.TOKO='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
                Select Case sVersi
                    Case eVersi.CABANG, eVersi.CABANG_ONLINE
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO,SUM(TA.DK) AS DK FROM(" & vbCrLf
                        sSQL = sSQL & "SELECT A.NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,IFNULL(A.NILAI_PR,0) AS NETTO,IFNULL(B.DK,0) AS DK FROM TPOTONGNOTASERVICE2 A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
                        sSQL = sSQL & ") TA WHERE TA.NETTO>0 GROUP BY TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO " & vbCrLf
                End Select
                sSQL = sSQL & ") TBA WHERE (TBA.NETTO-TBA.DK) <> 0 " & vbCrLf
                ' This is the same open-balance query as the lookup button, shown with a slightly
                ' narrower due-date column. A valid number skips it and moves on to the payment
                ' type.
                If ShowPrompt("Prompt Supplier", sSQL, "TBELIA", New String() {"No. Faktur", "Ref.", "Tanggal", "Jatuh Tempo", "Saldo"}, False, New String() {"JTGL"}, New Integer() {150, 150, 100, 100, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtFaktur.Text = sValues(0)
                    txtSaldo.Value = CType(sValues(4), Double)
                End If
            Else
                ' Enter moves along the fields in order: supplier, document, payment type, note,
                ' amount. Enter on the amount saves.
                txtTipeBayar.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the document prompt even when the current number is valid.
            sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DK) * -1 AS SALDO FROM (" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TRETURBELIA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.TOKO='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT TB1.*,IFNULL(SUM(B.DK),0) AS DK FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_NOTA AS NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,IFNULL(SUM(TREFUNDBELIB.TOTAL),0) AS NETTO" & vbCrLf
            sSQL = sSQL & "FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB ON A.NO_NOTA=TREFUNDBELIB.NO_NOTA" & vbCrLf
            sSQL = sSQL & "WHERE A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL" & vbCrLf
            sSQL = sSQL & ") TB1 LEFT JOIN TNOTADEBETB B ON TB1.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "GROUP BY TB1.NO_FAKTUR,TB1.REF,TB1.TGL,TB1.JTGL" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO*-1 AS NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TTERIMARETUR2A A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "' AND A.NETTO<0" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TTERIMAUANGA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.TOKO='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            Select Case sVersi
                Case eVersi.CABANG, eVersi.CABANG_ONLINE
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO,SUM(TA.DK) AS DK FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT A.NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,IFNULL(A.NILAI_PR,0) AS NETTO,IFNULL(B.DK,0) AS DK FROM TPOTONGNOTASERVICE2 A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
                    sSQL = sSQL & ") TA WHERE TA.NETTO>0 GROUP BY TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO " & vbCrLf
            End Select
            sSQL = sSQL & ") TBA WHERE (TBA.NETTO-TBA.DK) <> 0 " & vbCrLf
            If ShowPrompt("Prompt Supplier", sSQL, "TBELIA", New String() {"No. Faktur", "Ref.", "Tanggal", "Jatuh Tempo", "Saldo"}, False, New String() {"JTGL"}, New Integer() {150, 150, 100, 100, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtFaktur.Text = sValues(0)
                txtSaldo.Value = CType(sValues(4), Double)
            End If
        End If
    End Sub

    Private Sub txtTipeBayar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtTipeBayar.KeyDown
        If txtTipeBayar.Properties.ReadOnly Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            ' Only existence in MTIPEBAYAR is checked here. The per-user restriction is enforced
            ' later, in SimpanData.
            If txtTipeBayar.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlStr(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                txtKet.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlStr(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", New String() {"Nama", "Kode"}, False, New String() {"KODE"}, New Integer() {300, 100}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtTipeBayar.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        ' Moves from the note to the amount box. That triggers txtBayar_GotFocus, which fills the
        ' amount with the full balance.
        If e.KeyCode = Keys.Enter Then txtDK.Focus()
    End Sub

    Private Sub txtDK_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtDK.KeyDown
        ' Enter saves directly, with the same validations as the save button.
        If e.KeyCode = Keys.Enter Then
            Call SimpanData()
        ElseIf e.KeyCode = Keys.Up Then
            ' Marking Up and Down as handled keeps those keys from being processed further by the
            ' amount editor.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' Requires a supplier code that exists in MSUPPLIER before the bulk document grid can be
        ' built.
        If txtSupp.Text = "" Then
            MsgBox("Pilih Supplier dahulu", MsgBoxStyle.Information)
            txtSupp.Focus()
        ElseIf Not bValidFieldValue("MSUPPLIER", "KODE='" & SqlStr(txtSupp.Text) & "'") Then
            MsgBox("Salah pengisian di kolom supplier", MsgBoxStyle.Information)
            txtSupp.Focus()
        Else
            Try
                ' LGRIDFAKTUR is a scratch table shared per session through RANDOM_ID. Clearing
                ' this session's rows first stops repeated clicks from stacking duplicates.
                ExecuteSQL("DELETE FROM LGRIDFAKTUR WHERE RANDOM_ID='" & RANDOM_ID & "'")
                sSQL = "INSERT INTO LGRIDFAKTUR(NO_FAKTUR,REF,TGL,JTGL,SALDO,BAYAR,CENTANG,RANDOM_ID)" & vbCrLf
                ' Each open document is copied with SALDO as the negated balance and BAYAR as the
                ' positive balance, both unticked. For example, NETTO 500000 and DK 200000 give
                ' SALDO -300000 and BAYAR 300000.
                sSQL = sSQL & "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.TGL,TBA.JTGL,(TBA.NETTO-TBA.DK) * -1 AS SALDO,(TBA.NETTO-TBA.DK) AS BAYAR,0 AS CENTANG,'" & RANDOM_ID & "' AS RANDOM_ID FROM (" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TRETURBELIA A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.TOKO='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT TB1.*,IFNULL(SUM(B.DK),0) AS DK FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_NOTA AS NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,IFNULL(SUM(TREFUNDBELIB.TOTAL),0) AS NETTO" & vbCrLf
                sSQL = sSQL & "FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB ON A.NO_NOTA=TREFUNDBELIB.NO_NOTA" & vbCrLf
                sSQL = sSQL & "WHERE A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL" & vbCrLf
                sSQL = sSQL & ") TB1 LEFT JOIN TNOTADEBETB B ON TB1.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "GROUP BY TB1.NO_FAKTUR,TB1.REF,TB1.TGL,TB1.JTGL" & vbCrLf
                ' This union covers return and refund documents plus, for branch versions, service
                ' deductions. TTERIMARETUR2A and TTERIMAUANGA are not included here.
                Select Case sVersi
                    Case eVersi.CABANG, eVersi.CABANG_ONLINE
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO,SUM(TA.DK) AS DK FROM(" & vbCrLf
                        sSQL = sSQL & "SELECT A.NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,IFNULL(A.NILAI_PR,0) AS NETTO,IFNULL(B.DK,0) AS DK FROM TPOTONGNOTASERVICE2 A LEFT JOIN TNOTADEBETB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & SqlStr(CStr(IIf(bAdaToko, frmNotaDebet.txtToko.Text, sToko))) & "' AND ", "") & " A.SUPP='" & SqlStr(txtSupp.Text) & "'" & vbCrLf
                        sSQL = sSQL & ") TA WHERE TA.NETTO>0 GROUP BY TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO " & vbCrLf
                End Select
                sSQL = sSQL & ") TBA WHERE (TBA.NETTO-TBA.DK) <> 0 " & vbCrLf
                ExecuteSQL(sSQL)
                ' Tells the modal grid form which transaction table it is serving before it opens.
                ' That form then works from the LGRIDFAKTUR rows just written.
                frmGridFaktur.fKeuangan = frmGridFaktur.eKeuangan.TNOTADEBETB
                frmGridFaktur.ShowDialog()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
        End If
    End Sub

    Private Function SqlStr(ByVal value As String) As String
        ' Escapes quotes and other special characters for a MySQL string literal. Nothing becomes
        ' an empty string, so callers can pass control text directly.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(value, ""))
    End Function

End Class
