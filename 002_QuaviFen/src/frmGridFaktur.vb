' Lets the user pick invoices from a scratch table, LGRIDFAKTUR, whose rows for this session share
' RANDOM_ID, and copies the ticked rows into one of five target tables chosen by fKeuangan.
' RefreshGrid loads the session rows into dtRetail and binds them to the grid. Each committed row
' edit is written straight back through daRetail, so the database holds the current CENTANG and
' BAYAR values. The save button then runs an INSERT ... SELECT that reads those values, closes the
' calling detail form and reloads its parent's grid. Set fKeuangan before the form loads, because
' Load reads it; closing the form deletes the session's scratch rows.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR

Public Class frmGridFaktur

    ''' <summary>
    ''' Selects which target table the ticked rows go into; each member has the same name as its
    ''' table in SimpleButton2_Click.
    ''' </summary>
    Public Enum eKeuangan
        TPEMBAYARANB
        TPENERIMAANB
        TNOTADEBETB
        TNOTAKREDITB
        TTAGIHANB
    End Enum

    ''' <summary>
    ''' RefreshGrid creates this table and the adapter below, and SaveGridData writes back through
    ''' them, so no save is possible before the first refresh.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    Public fKeuangan As eKeuangan

    Private Sub RefreshGrid()
        Try
            sSQL = "SELECT * FROM LGRIDFAKTUR WHERE RANDOM_ID=@RANDOM_ID " & vbCrLf
            If CheckEdit1.Checked = True Then
                sSQL += "AND SALDO=0 " & vbCrLf
            End If
            If txtCari.Text <> "" Then
                sSQL += "AND (NO_FAKTUR LIKE @CARI OR REF LIKE @CARI) " & vbCrLf
            End If
            sSQL += "ORDER BY NO_FAKTUR"
            daRetail = New MySqlDataAdapter(sSQL, CN)
            daRetail.SelectCommand.Parameters.AddWithValue("@RANDOM_ID", RANDOM_ID)
            ' Uses the same test as the clause above, so @CARI exists exactly when the query
            ' refers to it.
            If txtCari.Text <> "" Then
                daRetail.SelectCommand.Parameters.AddWithValue("@CARI", "%" & txtCari.Text & "%")
            End If
            ' Attaching a command builder lets the adapter generate its UPDATE from this SELECT;
            ' the builder needs a key column in the selected table to do so.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            gridFaktur.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>False when the statement failed; the error has been shown.</summary>
    Private Function ExecuteInsert(sql As String, ParamArray nameValues() As Object) As Boolean
        ' nameValues is a flat list of name/value pairs; the loop steps by two and stops at
        ' Length-2, so 12 items give 6 parameters and an unpaired last item is ignored.
        Try
            ' The adapter is used only to obtain a command already bound to CN.
            Dim cmd As MySqlCommand = New MySqlDataAdapter(sql, CN).SelectCommand
            For i As Integer = 0 To nameValues.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(nameValues(i)), nameValues(i + 1))
            Next
            Dim conn As MySqlConnection = cmd.Connection
            ' Opens the connection only if it is not open yet and closes only what it opened here,
            ' so a connection the caller left open stays open.
            Dim opened As Boolean = conn.State <> ConnectionState.Open
            If opened Then conn.Open()
            Try
                cmd.ExecuteNonQuery()
            Finally
                If opened Then conn.Close()
            End Try
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Persisting each row as soon as it is committed matters because the save button's insert
    ''' reads CENTANG and BAYAR from the database, not from the grid.
    ''' </summary>
    Private Sub GridView6_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        SaveGridData()
    End Sub

    Private Sub SaveGridData()

        Try
            ' Terminate the current edit if it's changed and go to the focused row.
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(gridFaktur.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            ' CloseEditor pushes the active editor's value into the row, and UpdateCurrentRow
            ' returns False when the row fails validation, in which case nothing is sent.
            view.CloseEditor()
            If view.UpdateCurrentRow() Then
                ' Get the grid data source, specify the update command, and post changes.

                Dim gridCb As New MySqlCommandBuilder(daRetail)
                ' Assigns the generated UPDATE explicitly before Update posts every modified row
                ' of dtRetail.
                daRetail.UpdateCommand = gridCb.GetUpdateCommand()
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmGridFaktur_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtTipeBayar.Focus()
    End Sub

    Private Sub frmGridFaktur_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path: Escape, SimpleButton1, and after a successful save.
        ExecuteSQL("DELETE FROM LGRIDFAKTUR WHERE RANDOM_ID='" & RANDOM_ID & "'")
    End Sub

    Private Sub frmGridFaktur_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmGridFaktur_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Billing rows carry neither a payment type nor an amount, so that mode locks the
            ' payment type and hides BAYAR.
            Select Case fKeuangan
                Case eKeuangan.TTAGIHANB
                    txtTipeBayar.Properties.ReadOnly = True
                    txtTipeBayar.Properties.Buttons(0).Visible = False
                    GridView6.Columns("BAYAR").Visible = False
                Case Else
                    txtTipeBayar.Properties.ReadOnly = False
                    txtTipeBayar.Properties.Buttons(0).Visible = True
                    GridView6.Columns("BAYAR").Visible = True
            End Select

            ' Each mode takes the party name from its detail form and the default payment type
            ' from its header form, reading those forms' default instances.
            Select Case fKeuangan
                Case eKeuangan.TPEMBAYARANB
                    LabelControl5.Text = "Pembayaran"
                    LabelControl6.Text = frmPembayaranDetil.txtNamaSupp.Text
                    txtTipeBayar.Text = frmPembayaran.txtTipeBayar.Text
                Case eKeuangan.TNOTADEBETB
                    LabelControl5.Text = "Nota Debet"
                    LabelControl6.Text = frmNotaDebetDetil.txtNamaSupp.Text
                    txtTipeBayar.Text = frmNotaDebet.txtTipeBayar.Text
                Case eKeuangan.TPENERIMAANB
                    LabelControl5.Text = "Penerimaan"
                    LabelControl6.Text = frmPenerimaanDetil.txtNamaPelanggan.Text
                    txtTipeBayar.Text = frmPenerimaan.txtTipeBayar.Text
                Case eKeuangan.TNOTAKREDITB
                    LabelControl5.Text = "Nota Kredit"
                    LabelControl6.Text = frmNotaKreditDetil.txtNamaSupp.Text
                    txtTipeBayar.Text = frmNotaKredit.txtTipeBayar.Text
                Case eKeuangan.TTAGIHANB
                    LabelControl5.Text = "Tagihan Collector"
                    LabelControl6.Text = frmTagihanInput.txtNamaPelanggan.Text
                    txtTipeBayar.Text = "-"
            End Select

            RefreshGrid()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridView6_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView6.ValidateRow

    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    Private Sub cboTipeBayar_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtTipeBayar.ButtonClick
        ' sValues(1) is the KODE column, the second column of the prompt query.
        If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtTipeBayar.Text = sValues(1)
        End If
    End Sub

    Private Sub cboTipeBayar_EditValueChanged(sender As Object, e As EventArgs) Handles txtTipeBayar.EditValueChanged
        ' Shows the matching name, or an empty string when the code is not in MTIPEBAYAR.
        txtNamaTipeBayar.Text = GetFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(txtTipeBayar.Text) & "'", "NAMA", "").ToString()
    End Sub

    Private Sub txtTipeBayar_KeyDown(sender As Object, e As KeyEventArgs) Handles txtTipeBayar.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' On Enter the prompt opens only if the code is empty or unknown; F1 below always
            ' opens it.
            If txtTipeBayar.Text = "" Or bValidFieldValue("MTIPEBAYAR", "KODE='" & MySqlHelper.EscapeString(txtTipeBayar.Text) & "'") = False Then
                If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtTipeBayar.Text = sValues(1)
                End If
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Tipe Bayar", "SELECT NAMA,KODE FROM MTIPEBAYAR", "MTIPEBAYAR", {"Nama", "Kode"}, False, {"KODE"}, {300, 100}, {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtTipeBayar.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' Billing mode ignores the payment type, so only the other modes require one.
        If fKeuangan <> eKeuangan.TTAGIHANB Then
            If txtTipeBayar.Text = "" Then
                MsgBox("Pilih tipe pembayaran dahulu", MsgBoxStyle.Information)
                txtTipeBayar.Focus()
                Exit Sub
            End If
        End If

        Select Case fKeuangan
            Case eKeuangan.TPEMBAYARANB
                ' INSERT ... SELECT copies every ticked row of this session. Invoice number, date,
                ' balance and BAYAR come from the scratch row, and the header values come from
                ' parameters. Discounts and fees start at zero. If no row is ticked, nothing is
                ' inserted and the forms still close.
                sSQL = "INSERT INTO TPEMBAYARANB(VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_HUTANG,DISC,BAYAR,BIAYA,KET,DISC1,DISC2,DISC3,DISC4,DISC5)" & vbCrLf
                sSQL += "SELECT @VOUCHER AS VOUCHER,@SUPP AS SUPP,@NAMA AS NAMA,NO_FAKTUR,TGL,@TIPE_BAYAR AS TIPE_BAYAR,SALDO AS SALDO_HUTANG,0 AS DISC,BAYAR,0 AS BIAYA,@KET AS KET,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5 FROM LGRIDFAKTUR WHERE CENTANG=1 AND RANDOM_ID=@RANDOM_ID " & vbCrLf

                ' On failure the error has already been shown and both this form and the detail
                ' form stay open, so the user can retry.
                If Not ExecuteInsert(sSQL, "@VOUCHER", frmPembayaran.txtVoucher.Text, "@SUPP", frmPembayaranDetil.txtSupp.Text, "@NAMA", LabelControl6.Text, "@TIPE_BAYAR", txtTipeBayar.Text, "@KET", txtKet.Text, "@RANDOM_ID", RANDOM_ID) Then Exit Sub
                ' Closes the detail form and then reloads the header grid for the same voucher so
                ' it shows the new rows.
                frmPembayaranDetil.Close()
                frmPembayaran.RefreshGrid(frmPembayaran.txtVoucher.Text)
            Case eKeuangan.TPENERIMAANB
                sSQL = "INSERT INTO TPENERIMAANB(VOUCHER,PELANGGAN,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_PIUTANG,DISC,BAYAR,BIAYA,KET,DISC1,DISC2,DISC3,DISC4,DISC5)" & vbCrLf
                sSQL += "SELECT @VOUCHER AS VOUCHER,@PELANGGAN AS PELANGGAN,@NAMA AS NAMA,NO_FAKTUR,TGL,@TIPE_BAYAR AS TIPE_BAYAR,SALDO AS SALDO_PIUTANG,0 AS DISC,BAYAR,0 AS BIAYA,@KET AS KET,0 AS DISC1,0 AS DISC2,0 AS DISC3,0 AS DISC4,0 AS DISC5 FROM LGRIDFAKTUR WHERE CENTANG=1 AND RANDOM_ID=@RANDOM_ID " & vbCrLf

                If Not ExecuteInsert(sSQL, "@VOUCHER", frmPenerimaan.txtVoucher.Text, "@PELANGGAN", frmPenerimaanDetil.txtPelanggan.Text, "@NAMA", LabelControl6.Text, "@TIPE_BAYAR", txtTipeBayar.Text, "@KET", txtKet.Text, "@RANDOM_ID", RANDOM_ID) Then Exit Sub
                frmPenerimaanDetil.Close()
                frmPenerimaan.RefreshGrid(frmPenerimaan.txtVoucher.Text)
            Case eKeuangan.TNOTADEBETB
                ' For debit notes the row's BAYAR is stored as DK and no discount or fee columns
                ' are set.
                sSQL = "INSERT INTO TNOTADEBETB(VOUCHER,SUPP,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_HUTANG,DK,KET)" & vbCrLf
                sSQL += "SELECT @VOUCHER AS VOUCHER,@SUPP AS SUPP,@NAMA AS NAMA,NO_FAKTUR,TGL,@TIPE_BAYAR AS TIPE_BAYAR,SALDO AS SALDO_HUTANG,BAYAR AS DK,@KET AS KET FROM LGRIDFAKTUR WHERE CENTANG=1 AND RANDOM_ID=@RANDOM_ID " & vbCrLf

                If Not ExecuteInsert(sSQL, "@VOUCHER", frmNotaDebet.txtVoucher.Text, "@SUPP", frmNotaDebetDetil.txtSupp.Text, "@NAMA", LabelControl6.Text, "@TIPE_BAYAR", txtTipeBayar.Text, "@KET", txtKet.Text, "@RANDOM_ID", RANDOM_ID) Then Exit Sub
                frmNotaDebetDetil.Close()
                frmNotaDebet.RefreshGrid(frmNotaDebet.txtVoucher.Text)
            Case eKeuangan.TNOTAKREDITB
                sSQL = "INSERT INTO TNOTAKREDITB(VOUCHER,PELANGGAN,NAMA,NO_FAKTUR,TGL,TIPE_BAYAR,SALDO_PIUTANG,DK,KET)" & vbCrLf
                sSQL += "SELECT @VOUCHER AS VOUCHER,@PELANGGAN AS PELANGGAN,@NAMA AS NAMA,NO_FAKTUR,TGL,@TIPE_BAYAR AS TIPE_BAYAR,SALDO AS SALDO_PIUTANG,BAYAR AS DK,@KET AS KET FROM LGRIDFAKTUR WHERE CENTANG=1 AND RANDOM_ID=@RANDOM_ID " & vbCrLf

                If Not ExecuteInsert(sSQL, "@VOUCHER", frmNotaKredit.txtVoucher.Text, "@PELANGGAN", frmNotaKreditDetil.txtPelanggan.Text, "@NAMA", LabelControl6.Text, "@TIPE_BAYAR", txtTipeBayar.Text, "@KET", txtKet.Text, "@RANDOM_ID", RANDOM_ID) Then Exit Sub
                frmNotaKreditDetil.Close()
                frmNotaKredit.RefreshGrid(frmNotaKredit.txtVoucher.Text)
            Case eKeuangan.TTAGIHANB
                ' INSERT ... SELECT matches columns by position, so the voucher lands in
                ' NO_FAKTUR, the scratch invoice number in FAKTUR, and REF is stored empty.
                sSQL = "INSERT INTO TTAGIHANB(NO_FAKTUR,PELANGGAN,NAMA,FAKTUR,TGL,REF,SALDO)" & vbCrLf
                sSQL += "SELECT @VOUCHER AS VOUCHER,@PELANGGAN AS PELANGGAN,@NAMA AS NAMA,NO_FAKTUR,TGL,'' AS REF,SALDO FROM LGRIDFAKTUR WHERE CENTANG=1 AND RANDOM_ID=@RANDOM_ID " & vbCrLf

                ' Only four parameters are passed because this statement uses neither @TIPE_BAYAR
                ' nor @KET.
                If Not ExecuteInsert(sSQL, "@VOUCHER", frmTagihanCollector.txtVoucher.Text, "@PELANGGAN", frmTagihanInput.txtPelanggan.Text, "@NAMA", LabelControl6.Text, "@RANDOM_ID", RANDOM_ID) Then Exit Sub
                frmTagihanInput.Close()
                frmTagihanCollector.RefreshGrid(frmTagihanCollector.txtVoucher.Text)

        End Select
        ' Reached only when the chosen insert succeeded; closing also fires FormClosing, which
        ' clears the scratch rows.
        Me.Close()
    End Sub

    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        Select Case column.Name
            Case "ROW_NO"
                ' ListSourceRowIndex counts rows in the data source, so numbering follows source
                ' order rather than sorted view order; for example, the third source row shows
                ' "3.". A negative index, as on non-data rows, shows the visible row count
                ' instead.
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString() & "."
                Else
                    e.DisplayText = GridView6.RowCount.ToString() & "."
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Reloads the grid so the SALDO=0 filter applies immediately.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckEdit1.CheckedChanged
        RefreshGrid()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Ticks every row of the session directly in the database, including rows hidden by the
        ' current filter or search, then reloads so the grid reflects the change.
        ExecuteSQL("UPDATE LGRIDFAKTUR SET CENTANG=1 WHERE RANDOM_ID='" & RANDOM_ID & "'")
        RefreshGrid()
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' Clears the tick on every session row the same way, ignoring the current filter.
        ExecuteSQL("UPDATE LGRIDFAKTUR SET CENTANG=0 WHERE RANDOM_ID='" & RANDOM_ID & "'")
        RefreshGrid()
    End Sub

    Private Sub txtCari_EditValueChanged(sender As Object, e As EventArgs) Handles txtCari.EditValueChanged

    End Sub

    ''' <summary>
    ''' Searching runs only on Enter or SimpleButton5, not on each keystroke.
    ''' </summary>
    Private Sub txtCari_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            RefreshGrid()
        End If
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        RefreshGrid()
    End Sub
End Class
