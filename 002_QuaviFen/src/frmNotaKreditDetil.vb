' Edits one line of a credit note in TNOTAKREDITB for the open frmNotaKredit, reading its voucher,
' reference, date and branch fields directly. On load, RefreshData either fills the fields from
' the row named by sRecordNumber and switches to edit mode, or clears them for a new line. The
' customer, document and payment-type editors open lookup prompts that fill each other's dependent
' fields. The document prompts and the grid button build the same outstanding-balance query over
' return, refund, exchange and, for two versions, service-cut documents. SimpanData validates,
' then updates KET or inserts a row, recalculates the customer's credit limit and closes the form,
' and closing refreshes the parent grid.
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports BELREVEX.CELLULAR
Public Class frmNotaKreditDetil
    ''' <summary>
    ''' True once RefreshData has loaded an existing row. SimpanData then issues only an UPDATE of
    ''' KET instead of an INSERT.
    ''' </summary>
    Private bEdit As Boolean = False

    ''' <summary>
    ''' Escapes a value for use inside a single-quoted SQL literal with MySqlHelper.EscapeString,
    ''' which backslash-escapes quotes and similar characters. Nothing becomes an empty string, so
    ''' callers can pass any control's Text. Every user-typed value in this form's SQL goes through
    ''' here.
    ''' </summary>
    Private Function SqlStr(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' Runs on each activation, including the return from a prompt dialog, so focus goes back to
    ''' the customer field each time.
    ''' </summary>
    Private Sub frmNotaKreditDetil_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtPelanggan.Focus()

    End Sub

    ''' <summary>
    ''' Reloads the parent's grid for its current voucher so a saved line shows there. This runs on
    ''' any close, whether through Escape, cmdKeluar or a save.
    ''' </summary>
    Private Sub frmNotaKreditDetil_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmNotaKredit.RefreshGrid(frmNotaKredit.txtVoucher.Text)
        frmNotaKredit.grdGrid.Focus()
    End Sub

    ''' <summary>
    ''' Escape closes without saving. Closing still triggers the parent refresh above.
    ''' </summary>
    Private Sub frmNotaKreditDetil_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmNotaKreditDetil_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call RefreshData()
    End Sub

    ''' <summary>
    ''' Resets the inputs for a new line. The name, date and payment-type balance fields are filled
    ''' only by their lookup handlers, so they are not touched here.
    ''' </summary>
    Private Sub ClearForm()
        txtPelanggan.Text = ""
        txtFaktur.Text = ""
        txtTipeBayar.Text = ""
        txtKet.Text = ""
        txtSaldo.Value = 0
        txtDK.Value = 0
    End Sub

    ''' <summary>
    ''' The parameter works inverted to its name. True makes the fields editable and enables the
    ''' grid button SimpleButton1, while False makes them read-only and disables that button.
    ''' txtSaldo stays disabled in both cases because it is only filled from a prompt or a loaded
    ''' row. cmdSimpan stays enabled in both cases, since saving is also how an edited KET is
    ''' stored.
    ''' </summary>
    Private Sub ControlLocked(blocked As Boolean)
        txtPelanggan.Properties.ReadOnly = Not blocked
        txtFaktur.Properties.ReadOnly = Not blocked
        txtTipeBayar.Properties.ReadOnly = Not blocked
        txtKet.Properties.ReadOnly = Not blocked
        txtSaldo.Enabled = False
        txtDK.Properties.ReadOnly = Not blocked
        cmdSimpan.Enabled = True
        SimpleButton1.Enabled = blocked
    End Sub

    ''' <summary>
    ''' Loads the line named by sRecordNumber and sets bEdit, which decides the path SimpanData
    ''' takes.
    ''' </summary>
    Private Sub RefreshData()
        Try
            sSQL = "SELECT * FROM TNOTAKREDITB "
            ' An empty sRecordNumber means a new line. "WHERE 1=0" returns the table's columns
            ' with no rows, which sends the code into the Else branch below.
            If sRecordNumber = "" Then
                sSQL = sSQL & "WHERE 1=0"
            Else
                sSQL = sSQL & "WHERE(RECNUM = " & sRecordNumber & ")"
            End If

            Dim MyData As DataSet = New DataSet
            MyData = GetDataSet("TNOTAKREDITB", sSQL)
            ' Only the first row is read. SALDO_PIUTANG and DK go through CDbl, so a NULL in
            ' either raises an error that the Catch below shows as a message box.
            If MyData.Tables("TNOTAKREDITB").Rows.Count > 0 Then
                txtPelanggan.Text = MyData.Tables("TNOTAKREDITB").Rows(0).Item("PELANGGAN").ToString
                txtFaktur.Text = MyData.Tables("TNOTAKREDITB").Rows(0).Item("NO_FAKTUR").ToString
                txtTipeBayar.Text = MyData.Tables("TNOTAKREDITB").Rows(0).Item("TIPE_BAYAR").ToString
                txtKet.Text = MyData.Tables("TNOTAKREDITB").Rows(0).Item("KET").ToString
                txtSaldo.Value = CDbl(MyData.Tables("TNOTAKREDITB").Rows(0).Item("SALDO_PIUTANG"))
                txtDK.Value = CDbl(MyData.Tables("TNOTAKREDITB").Rows(0).Item("DK"))
                ' An existing line opens read-only apart from KET, and in edit mode, where saving
                ' only rewrites KET.
                ControlLocked(False)
                ' Re-enables KET after ControlLocked(False) made every field read-only.
                txtKet.Properties.ReadOnly = False
                bEdit = True
            Else
                ' New line: the inputs are blank and editable, and saving will INSERT.
                ClearForm()
                ControlLocked(True)
                bEdit = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' The button is ignored while the field is read-only, which stops a loaded line's customer
    ''' from being changed.
    ''' </summary>
    Private Sub txtPelanggan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If txtPelanggan.Properties.ReadOnly Then Exit Sub
        ' When the prompt returns True, sValues is read by the position of the SELECT columns, so
        ' index 1 is KODE. Changing the column order in the query changes which value lands in the
        ' field.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
            txtPelanggan.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Fires on every change, including typing, and looks up the customer name for the current
    ''' code. An unknown code yields the default "", which blanks the name. That name is later
    ''' stored in the NAMA column.
    ''' </summary>
    Private Sub txtPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan.EditValueChanged
        txtNamaSupp.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Shows the customer's documents that still carry a balance, so one can be picked for this
    ''' credit line.
    ''' </summary>
    Private Sub txtFaktur_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtFaktur.ButtonClick
        If txtFaktur.Properties.ReadOnly Then Exit Sub

        ' The outer query computes SALDO = (NETTO - DK) * -1, where DK is the credit already
        ' booked against that document in TNOTAKREDITB. For example, NETTO 500000 with 200000
        ' already credited gives SALDO -300000. Identical SQL is built in txtFaktur_KeyDown for
        ' both Enter and F1, so a change here must be repeated there.
        sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DK) * -1 AS SALDO FROM (" & vbCrLf
        ' Return documents for this customer. When bMultiToko is set, they are also limited to one
        ' branch: the parent's txtToko if bAdaToko is set, otherwise sToko. LEFT JOIN with IFNULL
        ' makes a document with no credit lines count as DK 0.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TRETURJUALA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT TB1.*,IFNULL(SUM(B.DK),0) AS DK FROM(" & vbCrLf
        ' Refund notes have no stored net amount, so NETTO is the sum of their TREFUNDJUALB
        ' totals. The INNER JOIN drops a note with no detail rows. This branch filters by customer
        ' only, with no branch condition.
        sSQL = sSQL & "SELECT A.NO_NOTA AS NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,IFNULL(SUM(TREFUNDJUALB.TOTAL),0) AS NETTO" & vbCrLf
        sSQL = sSQL & "FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB ON A.NO_NOTA=TREFUNDJUALB.NO_NOTA" & vbCrLf
        sSQL = sSQL & "WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL" & vbCrLf
        sSQL = sSQL & ") TB1 LEFT JOIN TNOTAKREDITB B ON TB1.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "GROUP BY TB1.NO_FAKTUR,TB1.REF,TB1.TGL,TB1.JTGL" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        ' Only exchange documents with a negative NETTO are taken, and their sign is flipped. A
        ' NETTO of -40000 enters the union as 40000, on the same footing as the other documents.
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO*-1 AS NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TGANTIRETUR2A A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' AND A.NETTO<0" & vbCrLf
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
        sSQL = sSQL & "UNION ALL" & vbCrLf
        sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TGANTIUANGA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
        sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
        ' Service-cut documents join the union only for the PUSATRELOADED and
        ' PUSATRELOADED_SUPERADMIN versions. Each TPOTONGNOTASERVICE row is paired with its credit
        ' lines before summing, and rows with no positive NILAI_SR are dropped.
        Select Case sVersi
            Case eVersi.PUSATRELOADED, eVersi.PUSATRELOADED_SUPERADMIN
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO,SUM(TA.DK) AS DK FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,IFNULL(A.NILAI_SR,0) AS NETTO,IFNULL(B.DK,0) AS DK FROM TPOTONGNOTASERVICE A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
                sSQL = sSQL & ") TA WHERE TA.NETTO>0 GROUP BY TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO " & vbCrLf
        End Select
        ' Drops documents that are already fully credited, where NETTO - DK = 0. Over-credited
        ' documents have a non-zero difference and therefore still appear.
        sSQL = sSQL & ") TBA WHERE (TBA.NETTO-TBA.DK) <> 0 " & vbCrLf

        ' The picked document sets the number from column 0 and the balance from column 4 (SALDO),
        ' which CDbl converts. The balance is negative for an open document.
        If ShowPrompt("Prompt Faktur", sSQL, "TRETURJUALA", {"No. Faktur", "Ref.", "Tanggal", "Jatuh Tempo", "Saldo"}, False, {"JTGL"}, {150, 150, 100, 150, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtFaktur.Text = sValues(0)
            txtSaldo.Value = CDbl(sValues(4))
        End If
    End Sub

    ''' <summary>
    ''' Fills the document and due dates by checking the source tables in a fixed order, and the
    ''' first table that holds the number wins. Refund, exchange and service-cut documents have no
    ''' separate due date, so TGL is used for both dates. A number found nowhere leaves the dates
    ''' unchanged, except in the two service-cut versions, where the lookup is attempted anyway.
    ''' </summary>
    Private Sub txtFaktur_EditValueChanged(sender As Object, e As EventArgs) Handles txtFaktur.EditValueChanged
        If txtFaktur.Text <> "" Then
            If bValidFieldValue("TRETURJUALA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString
                dtJTGL.DateTime = GetFieldValue("TRETURJUALA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "JTGL", "").ToString
            ElseIf bValidFieldValue("TREFUNDJUALA", "NO_NOTA='" & SqlStr(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString
                dtJTGL.DateTime = GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString
            ElseIf bValidFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = GetFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString
                dtJTGL.DateTime = dtTgl.DateTime
            ElseIf bValidFieldValue("TGANTIUANGA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") Then
                dtTgl.DateTime = GetFieldValue("TGANTIUANGA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString
                dtJTGL.DateTime = dtTgl.DateTime
            Else
                Select Case sVersi
                    Case eVersi.PUSATRELOADED, eVersi.PUSATRELOADED_SUPERADMIN
                        dtTgl.DateTime = GetFieldValue("TPOTONGNOTASERVICE", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString
                        dtJTGL.DateTime = GetFieldValue("TPOTONGNOTASERVICE", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'", "TGL", "").ToString
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saving is also triggered by Enter in txtDK, so both paths share SimpanData.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        SimpanData()
    End Sub

    ''' <summary>
    ''' Checks run in this order and stop at the first failure, focusing the field at fault. Only
    ''' after all of them pass is the database written.
    ''' </summary>
    Private Sub SimpanData()
        If txtPelanggan.Text = "" Then
            MsgBox("Pelanggan tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
            txtPelanggan.Focus()
            Exit Sub
        End If
        If txtFaktur.Text = "" Then
            MsgBox("Faktur tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
            txtFaktur.Focus()
            Exit Sub
        End If
        ' Zero is rejected. Negative amounts are not checked here.
        If txtDK.Value = 0 Then
            MsgBox("Jumlah Nota D/K harus di isi.", vbInformation + vbOKOnly, "Pesan")
            txtDK.Focus()
            Exit Sub
        End If
        If txtTipeBayar.Text = "" Then
            MsgBox("Tipe Bayar tidak boleh kosong", vbInformation)
            txtTipeBayar.Focus()
            Exit Sub
        End If
        ' A row in MLOGIN_TIPEBAYAR for this user and payment type means the type is barred for
        ' that user, so a match rejects the save. This matches the prompts, which list only the
        ' types without such a row.
        If bValidFieldValue("MLOGIN_TIPEBAYAR", "UID='" & SqlStr(sUserName) & "' AND KODE='" & SqlStr(txtTipeBayar.Text) & "'") Then
            MsgBox("Tipe bayar tidak terdaftar untuk user anda.", vbInformation + vbOKOnly, "Pesan")
            txtTipeBayar.Focus()
            Exit Sub
        End If
        ' txtSaldo holds a negative open balance, so it is negated before the comparison. With a
        ' balance of -300000, an amount of 350000 is rejected and 300000 passes.
        If txtDK.Value > txtSaldo.Value * -1 Then
            MsgBox("Pembayaran tidak bisa lebih besar dari saldo piutang", vbInformation)
            txtDK.Focus()
            Exit Sub
        End If
        ' The save is rejected when the document date is later than the credit note header's date
        ' on frmNotaKredit. Only the date part is compared, and equal dates pass.
        If dtTgl.DateTime.Date > frmNotaKredit.dtTgl.DateTime.Date Then
            MsgBox("Tanggal Nota Kredit harus lebih besar dari tanggal faktur...", vbInformation + vbOKOnly)
            Exit Sub
        End If
        ' The payment-type balance check applies only when MSYSTEM.LIMIT_TIPEBAYAR reads "0".
        ' txtSaldoTipeBayar is filled when txtTipeBayar loses focus, so the check uses the balance
        ' as of that moment. With a balance of 100000 and an amount of 120000, the result is
        ' -20000 and the save is blocked.
        If GetFieldValue("MSYSTEM", "", "LIMIT_TIPEBAYAR", "").ToString = "0" Then
            If txtSaldoTipeBayar.Value - txtDK.Value < 0 Then
                MsgBox("Saldo " & txtNamaTipeBayar.Text & " tidak mencukupi." & vbCrLf & "Saldo Tersisa = " & txtSaldoTipeBayar.Value.ToString("#,##0"), vbInformation, "Pesan")
                txtTipeBayar.Focus()
                Exit Sub
            End If
        End If

        ' In edit mode only KET is written, and the row is matched on the parent voucher plus the
        ' document number, not on sRecordNumber.
        If bEdit = True Then
            sSQL = "UPDATE TNOTAKREDITB SET KET='" & SqlStr(txtKet.Text) & "' WHERE VOUCHER='" & SqlStr(frmNotaKredit.txtVoucher.Text) & "' AND NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"
            ExecuteSQL(sSQL)
        Else
            ' A new line stores the customer code and name, the document and its date, the payment
            ' type, the open balance at selection time and the credited amount. TGL_A and
            ' TGL_INPUT both take the header date, REF_A takes the header reference, and INPOS_TB
            ' comes from GetInposTB for that type and date.
            sSQL = "INSERT INTO TNOTAKREDITB(VOUCHER,PELANGGAN,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_PIUTANG,DK,KET,TGL_A,REF_A,TGL_INPUT,INPOS_TB) VALUES ("
            sSQL = sSQL & "'" & SqlStr(frmNotaKredit.txtVoucher.Text) & "','" & SqlStr(txtPelanggan.Text) & "','" & SqlStr(txtNamaSupp.Text) & "','" & SqlStr(txtFaktur.Text) & "','" & Format(dtTgl.DateTime, "yyyy/MM/dd HH:mm:ss") & "',"
            ' The numbers are written with InvariantCulture so the decimal separator is always a
            ' period, whatever the machine's regional settings.
            sSQL = sSQL & "'" & SqlStr(txtTipeBayar.Text) & "'," & txtSaldo.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & txtDK.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & SqlStr(txtKet.Text) & "','" & frmNotaKredit.dtTgl.DateTime.ToString("yyyy/MM/dd") & "','" & SqlStr(frmNotaKredit.txtRef.Text) & "','" & frmNotaKredit.dtTgl.DateTime.ToString("yyyy/MM/dd") & "','" & GetInposTB(txtTipeBayar.Text, frmNotaKredit.dtTgl.DateTime) & "')"
            ExecuteSQL(sSQL)
        End If

        ' Runs after both the update and the insert, so the customer's credit limit is
        ' recalculated on every successful save.
        UpdateBatasKreditPelanggan(txtPelanggan.Text)
        ControlLocked(False)
        ' Closing fires FormClosed, which refreshes the parent grid.
        Me.Close()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each time the amount field gets focus, it is overwritten with the full open balance. A
    ''' balance of -300000 becomes 300000, and any amount typed earlier is lost.
    ''' </summary>
    Private Sub txtBayar_GotFocus(sender As Object, e As EventArgs) Handles txtDK.GotFocus
        txtDK.Value = txtSaldo.Value * -1
    End Sub

    ''' <summary>
    ''' Lists only the payment types not barred for the current user in MLOGIN_TIPEBAYAR. The LEFT
    ''' JOIN keeps a type when no matching row exists, and that is what B.KODE IS NULL selects.
    ''' </summary>
    Private Sub cboTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        If txtTipeBayar.Properties.ReadOnly Then Exit Sub
        If ShowPrompt("Prompt TipeBayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlStr(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Shows the payment type's name, and its balance-check message uses this name. An unknown code
    ''' blanks the name.
    ''' </summary>
    Private Sub cboTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Enter accepts a known customer code and moves on to the document field. An empty or unknown
    ''' code opens the prompt instead. F1 always opens the prompt.
    ''' </summary>
    Private Sub txtPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan.KeyDown
        If txtPelanggan.Properties.ReadOnly Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            If txtPelanggan.Text = "" Or Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'") Then
                If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                    txtPelanggan.Text = sValues(1)
                End If
            Else
                txtFaktur.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", {"Nama", "Kode", "Alamat"}, False, {"NAMA"}, {250, 100, 230}, {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
                txtPelanggan.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur.KeyDown
        If txtFaktur.Properties.ReadOnly Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' True when the number is empty or found in none of the five source tables. IIf
            ' evaluates all of its arguments, so each lookup here runs on every Enter. A known
            ' number moves focus to the payment type.
            If txtFaktur.Text = "" Or Not (IIf(bValidFieldValue("TRETURJUALA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"), bValidFieldValue("TRETURJUALA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"),
                                            IIf(bValidFieldValue("TREFUNDJUALA", "NO_NOTA='" & SqlStr(txtFaktur.Text) & "'"), bValidFieldValue("TREFUNDJUALA", "NO_NOTA='" & SqlStr(txtFaktur.Text) & "'"),
                                              IIf(bValidFieldValue("TPOTONGNOTASERVICE", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"), bValidFieldValue("TPOTONGNOTASERVICE", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"),
                                                  IIf(bValidFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"), bValidFieldValue("TGANTIRETUR2A", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'"),
                                                       bValidFieldValue("TGANTIUANGA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'")))))) Then

                sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DK) * -1 AS SALDO FROM (" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TRETURJUALA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT TB1.*,IFNULL(SUM(B.DK),0) AS DK FROM(" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_NOTA AS NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,IFNULL(SUM(TREFUNDJUALB.TOTAL),0) AS NETTO" & vbCrLf
                sSQL = sSQL & "FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB ON A.NO_NOTA=TREFUNDJUALB.NO_NOTA" & vbCrLf
                sSQL = sSQL & "WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL" & vbCrLf
                sSQL = sSQL & ") TB1 LEFT JOIN TNOTAKREDITB B ON TB1.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "GROUP BY TB1.NO_FAKTUR,TB1.REF,TB1.TGL,TB1.JTGL" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO*-1 AS NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TGANTIRETUR2A A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' AND A.NETTO<0" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
                sSQL = sSQL & "UNION ALL" & vbCrLf
                sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TGANTIUANGA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
                sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
                Select Case sVersi
                    Case eVersi.PUSATRELOADED, eVersi.PUSATRELOADED_SUPERADMIN
                        sSQL = sSQL & "UNION ALL" & vbCrLf
                        sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO,SUM(TA.DK) AS DK FROM(" & vbCrLf
                        sSQL = sSQL & "SELECT A.NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,IFNULL(A.NILAI_SR,0) AS NETTO,IFNULL(B.DK,0) AS DK FROM TPOTONGNOTASERVICE A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
                        sSQL = sSQL & ") TA WHERE TA.NETTO>0 GROUP BY TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO " & vbCrLf
                End Select
                sSQL = sSQL & ") TBA WHERE (TBA.NETTO-TBA.DK) <> 0 " & vbCrLf

                If ShowPrompt("Prompt Faktur", sSQL, "TRETURJUALA", {"No. Faktur", "Ref.", "Tanggal", "Jatuh Tempo", "Saldo"}, False, {"JTGL"}, {150, 150, 100, 150, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtFaktur.Text = sValues(0)
                    txtSaldo.Value = CDbl(sValues(4))
                End If
            Else
                ' A valid number skips the prompt and leaves txtSaldo as it is, so the balance
                ' only changes when a document is picked from a prompt.
                txtTipeBayar.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 opens the document prompt even when the field already holds a valid number.
            sSQL = "SELECT TBA.NO_FAKTUR,TBA.REF,DATE_FORMAT(TBA.TGL,'%d/%m/%Y') AS TGL,DATE_FORMAT(TBA.JTGL,'%d/%m/%Y') AS JTGL,(TBA.NETTO-TBA.DK) * -1 AS SALDO FROM (" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TRETURJUALA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT TB1.*,IFNULL(SUM(B.DK),0) AS DK FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_NOTA AS NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,IFNULL(SUM(TREFUNDJUALB.TOTAL),0) AS NETTO" & vbCrLf
            sSQL = sSQL & "FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB ON A.NO_NOTA=TREFUNDJUALB.NO_NOTA" & vbCrLf
            sSQL = sSQL & "WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL" & vbCrLf
            sSQL = sSQL & ") TB1 LEFT JOIN TNOTAKREDITB B ON TB1.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "GROUP BY TB1.NO_FAKTUR,TB1.REF,TB1.TGL,TB1.JTGL" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO*-1 AS NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TGANTIRETUR2A A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "' AND A.NETTO<0" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TGANTIUANGA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.NETTO" & vbCrLf
            Select Case sVersi
                Case eVersi.PUSATRELOADED, eVersi.PUSATRELOADED_SUPERADMIN
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO,SUM(TA.DK) AS DK FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT A.NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,IFNULL(A.NILAI_SR,0) AS NETTO,IFNULL(B.DK,0) AS DK FROM TPOTONGNOTASERVICE A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
                    sSQL = sSQL & ") TA WHERE TA.NETTO>0 GROUP BY TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO " & vbCrLf
            End Select
            sSQL = sSQL & ") TBA WHERE (TBA.NETTO-TBA.DK) <> 0 " & vbCrLf

            If ShowPrompt("Prompt Faktur", sSQL, "TRETURJUALA", {"No. Faktur", "Ref.", "Tanggal", "Jatuh Tempo", "Saldo"}, False, {"JTGL"}, {150, 150, 100, 150, 100}, {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtFaktur.Text = sValues(0)
                txtSaldo.Value = CDbl(sValues(4))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the customer field: Enter accepts a known code and moves to KET, an empty or
    ''' unknown code opens the prompt, and F1 always prompts. The Enter check looks only at
    ''' MTIPEBAYAR, so a type barred for the user passes here and is rejected only on save.
    ''' </summary>
    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If txtTipeBayar.Properties.ReadOnly Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            If txtTipeBayar.Text = "" Or Not bValidFieldValue("MTIPEBAYAR", "KODE='" & SqlStr(txtTipeBayar.Text) & "'") Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlStr(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtTipeBayar.Text = sValues(1)
                End If
            Else
                txtKet.Focus()
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT A.NAMA,A.KODE FROM MTIPEBAYAR A LEFT JOIN MLOGIN_TIPEBAYAR B ON A.KODE=B.KODE AND B.UID='" & SqlStr(sUserName) & "' WHERE B.KODE IS NULL", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtTipeBayar.Text = sValues(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the amount field, whose GotFocus handler fills in the full balance.
    ''' </summary>
    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDK.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter saves straight from the amount field.
    ''' </summary>
    Private Sub txtDK_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDK.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpanData()
        ElseIf e.KeyCode = Keys.Up Then
            ' Up and Down are marked as handled, so the editor does not act on those keys.
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills a scratch grid with the customer's open documents and opens frmGridFaktur for picking
    ''' several of them. A valid customer code is required first.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If txtPelanggan.Text = "" Then
            MsgBox("Pilih Pelanggan dahulu", vbInformation)
            txtPelanggan.Focus()
            Exit Sub
        End If
        If Not bValidFieldValue("MPELANGGAN", "KODE='" & SqlStr(txtPelanggan.Text) & "'") Then
            MsgBox("Salah pengisian di kolom pelanggan", vbInformation)
            txtPelanggan.Focus()
            Exit Sub
        End If

        Try
            ' Rows in LGRIDFAKTUR are keyed by the RANDOM_ID registered in MKOMPUTER for this
            ' computer and user. This keeps each workstation and user apart, and deleting the old
            ' rows first stops a previous run's rows from showing again.
            Dim sRandomID As String = GetFieldValue("MKOMPUTER", "KOMPUTER='" & SqlStr(My.Computer.Name) & "' AND USER_ID='" & SqlStr(sUserName) & "'", "RANDOM_ID", "").ToString
            ExecuteSQL("DELETE FROM LGRIDFAKTUR WHERE RANDOM_ID='" & SqlStr(sRandomID) & "'")
            sSQL = "INSERT INTO LGRIDFAKTUR(NO_FAKTUR,REF,TGL,JTGL,SALDO,BAYAR,CENTANG,RANDOM_ID)" & vbCrLf
            ' Each row stores SALDO as the negated open amount and BAYAR as the open amount NETTO
            ' - DK, with CENTANG starting at 0. This union covers return and refund documents,
            ' plus service-cut documents in the two versions below. Exchange documents are not
            ' included.
            sSQL = sSQL & "SELECT TBA.NO_FAKTUR,TBA.REF,TBA.TGL,TBA.JTGL,(TBA.NETTO-TBA.DK) * -1 AS SALDO,(TBA.NETTO-TBA.DK) AS BAYAR,0 AS CENTANG,'" & SqlStr(sRandomID) & "' AS RANDOM_ID FROM (" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO,SUM(IFNULL(B.DK,0)) AS DK FROM TRETURJUALA A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_FAKTUR,A.REF,A.TGL,A.JTGL,A.NETTO" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT TB1.*,IFNULL(SUM(B.DK),0) AS DK FROM(" & vbCrLf
            sSQL = sSQL & "SELECT A.NO_NOTA AS NO_FAKTUR,A.REF,A.TGL,A.TGL AS JTGL,IFNULL(SUM(TREFUNDJUALB.TOTAL),0) AS NETTO" & vbCrLf
            sSQL = sSQL & "FROM TREFUNDJUALA A INNER JOIN TREFUNDJUALB ON A.NO_NOTA=TREFUNDJUALB.NO_NOTA" & vbCrLf
            sSQL = sSQL & "WHERE A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
            sSQL = sSQL & "GROUP BY A.NO_NOTA,A.REF,A.TGL" & vbCrLf
            sSQL = sSQL & ") TB1 LEFT JOIN TNOTAKREDITB B ON TB1.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "GROUP BY TB1.NO_FAKTUR,TB1.REF,TB1.TGL,TB1.JTGL" & vbCrLf
            Select Case sVersi
                Case eVersi.PUSATRELOADED, eVersi.PUSATRELOADED_SUPERADMIN
                    sSQL = sSQL & "UNION ALL" & vbCrLf
                    sSQL = sSQL & "SELECT TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO,SUM(TA.DK) AS DK FROM(" & vbCrLf
                    sSQL = sSQL & "SELECT A.NO_FAKTUR,'' AS REF,A.TGL,A.TGL AS JTGL,IFNULL(A.NILAI_SR,0) AS NETTO,IFNULL(B.DK,0) AS DK FROM TPOTONGNOTASERVICE A LEFT JOIN TNOTAKREDITB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE " & IIf(bMultiToko, "A.CABANG='" & IIf(bAdaToko, SqlStr(frmNotaKredit.txtToko.Text), sToko) & "' AND ", "") & " A.PELANGGAN='" & SqlStr(txtPelanggan.Text) & "'" & vbCrLf
                    sSQL = sSQL & ") TA WHERE TA.NETTO>0 GROUP BY TA.NO_FAKTUR,TA.REF,TA.TGL,TA.JTGL,TA.NETTO " & vbCrLf
            End Select
            sSQL = sSQL & ") TBA WHERE (TBA.NETTO-TBA.DK) <> 0 " & vbCrLf
            ' The INSERT ... SELECT runs as one statement, and any failure is caught and shown
            ' below.
            ExecuteSQL(sSQL)

            ' frmGridFaktur is told which finance mode to use before it is shown modally, so the
            ' mode must be set before ShowDialog.
            frmGridFaktur.fKeuangan = frmGridFaktur.eKeuangan.TNOTAKREDITB
            frmGridFaktur.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "Error")
        End Try

    End Sub

    ''' <summary>
    ''' Loads the selected payment type's balance for the limit check in SimpanData. It runs only
    ''' when the field loses focus, so the value reflects the code at that moment.
    ''' </summary>
    Private Sub txtTipeBayar_LostFocus(sender As Object, e As EventArgs) Handles txtTipeBayar.LostFocus
        txtSaldoTipeBayar.Value = GetSaldoTipeBayar(txtTipeBayar.Text)
    End Sub
End Class
