' Handles printing, customer and salesman lookup, and the detail-grid row handling of a
' replacement-of-returns transaction form. The lookup buttons open a prompt and write the chosen
' code into a text box, and the matching EditValueChanged handlers then fill in the display name
' (and, for customers, the default term) from the master tables. Deleting a row removes its
' TGANTIRETURB record, reloads the grid and totals, and for rows without serial numbers also
' passes the quantity to HPP and stock routines. The grid's key handler sends Delete, F11 and
' Escape to deletion, the serial-number dialog and the discount field. Every text value built into
' SQL here goes through SqlText.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Partial Public Class frmGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm
    'MODE TAMBAHAN KARENA INI FORM ACUAN

    Private Shared Function SqlText(ByVal s As String) As String
        ' Nothing becomes an empty string so the concatenated filters stay well-formed, and
        ' MySqlHelper.EscapeString escapes quotes so a code containing one cannot end the SQL
        ' literal early.
        If s Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(s)
    End Function

    ''' <summary>
    ''' Resets the paper type to the first entry, then stops on any failed check: no T22 print
    ''' permission, a locked transaction for this invoice and date (ADMINISTRATOR skips this check),
    ''' or an empty grid.
    ''' </summary>
    Private Sub cmdCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCetak.Click
        cboTipeKertas.SelectedIndex = 0
        If cekPermission(iLevelUser, "T22", eTipeProses.CETAK, "") = False Then Exit Sub
        If Not sUserName.ToUpper = "ADMINISTRATOR" Then
            If LockTransaksi(16, txtFaktur.Text, dtTgl.DateTime, True, False) Then Exit Sub
        End If
        If GridView1.RowCount < 1 Then
            MsgBox("Tidak ada detil yang bisa di cetak.", MsgBoxStyle.Information, "Message")
            Exit Sub
        End If

        CheckEdit1.Checked = False
        panelSN.Visible = False
        panelMedia.Visible = True
        ' Centres the print panel on the form, e.g. a form 800 wide and a panel 300 wide give x =
        ' 400 - 150 = 250.
        PanelCetak.Location = New Point(CDbl(Me.Width) / 2 - PanelCetak.Width / 2, CDbl(Me.Height) / 2 - PanelCetak.Height / 2)
        PanelCetak.Visible = True
        SimpleButton9.Focus()

        ' Store attributes come from the form's own store field when bAdaToko is set, otherwise
        ' from the global sToko.
        If bAdaToko Then GetAttributToko(txtToko.Text) Else GetAttributToko(sToko)

    End Sub

    ''' <summary>
    ''' The prompt query selects NAMA, KODE, AL1 in that order, so sValues(1) is the customer code;
    ''' the customer's salesman is then copied from MPELANGGAN.
    ''' </summary>
    Private Sub txtPelanggan_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtPelanggan.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN WHERE AKTIF=1", "MPELANGGAN", New String() {"Nama", "Kode", "Alamat"}, True, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.PELANGGAN, eJTrans.Master, "", "") Then
            txtPelanggan.Text = sValues(1)
            txtSalesman.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "SALESMAN", "").ToString
        End If

    End Sub

    ''' <summary>
    ''' Only an active customer yields a name. The term is filled only when adding (not bEdit) and
    ''' the current term is 0, so a term already typed in is kept.
    ''' </summary>
    Private Sub txtPelanggan_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPelanggan.EditValueChanged
        txtNamaPelanggan.Text = GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "' AND AKTIF=1", "NAMA", "").ToString
        If Not bEdit Then
            If txtTerm.Value = 0 Then txtTerm.Value = CInt(GetFieldValue("MPELANGGAN", "KODE='" & SqlText(txtPelanggan.Text) & "'", "TERM", ""))
        End If
    End Sub

    ''' <summary>
    ''' Column order NAMA, KODE makes sValues(1) the salesman code.
    ''' </summary>
    Private Sub txtSalesman_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSalesman.ButtonClick
        If ShowPrompt("Prompt Salesman", "SELECT NAMA,KODE FROM MSALESMAN WHERE AKTIF=1", "MSALESMAN", New String() {"Nama", "Kode"}, True, New String() {"NAMA"}, New Integer() {250, 100}, New Boolean() {True, True}, enumMaster.SALESMAN, eJTrans.Master, "", "") Then
            txtSalesman.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSalesman_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalesman.EditValueChanged
        txtNamaSalesman.Text = GetFieldValue("MSALESMAN", "KODE='" & SqlText(txtSalesman.Text) & "' AND AKTIF=1", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' Deletes nothing while saving is disabled, when the view has one row or fewer, or when the
    ''' focused row is the new-item row.
    ''' </summary>
    Private Sub DeleteGrid()

        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount <= 1 Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

        If MsgBox("Apakah anda yakin ingin menghapus barang ini?", _
                   MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Perhatian") = MsgBoxResult.Yes Then

            ' A serial-tracked row ("1") may be removed only after its serial records in
            ' TGANTIRETURC are gone.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                Dim ds As New DataSet
                ds = GetDataSet("TGANTIRETURC", "SELECT * FROM TGANTIRETURC WHERE NO_FAKTUR='" & SqlText(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString) & "' AND RECNUM_BARANG='" & SqlText(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'")
                If ds.Tables("TGANTIRETURC").Rows.Count > 0 Then
                    MsgBox("Hapus S/N terlebih dahulu.", MsgBoxStyle.Information, "Pesan")
                    Exit Sub
                End If
            End If

            ' All row values are read before the delete because RefreshGrid reloads the rows and
            ' the focused handle then no longer points at this item.
            Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            Dim sKDBRG As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString

            Dim dQTY As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")

            Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            Dim dHarga As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            Dim dTotal As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
            Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            ' The detail record is identified by the invoice number plus the row's RECNUM.
            sSQL = "DELETE FROM TGANTIRETURB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND RECNUM='" & SqlText(sRecnum) & "'"
            ExecuteSQL(sSQL)

            RefreshGrid(txtFaktur.Text, "")
            HitungTotal()

            ' Only rows without serial numbers ("2") adjust HPP and add the quantity back as an
            ' incoming movement to the row's warehouse here. The customer's credit limit is then
            ' recalculated in every case.
            If sTracking = "2" Then 'jika tanpa SN
                If sTracking = "2" Then
                    ProsesHPP_T2Edit(dQTY, sKLP, sKDBRG)
                End If
                SetItemQty(sKLP, sKDBRG, dQTY, eType.MASUK, sGD)
            End If
            UpdateBatasKreditPelanggan(txtPelanggan.Text)
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the focused row: TOTAL = HARGA × QTY − DISC, so DISC is an amount, e.g. 15000 × 3
    ''' − 5000 = 40000. When points are enabled, POIN = item POIN from MBARANG × QTY, e.g. 2 × 3 =
    ''' 6. Any error, such as an empty cell that cannot convert, is shown in a message box.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try
            Dim dSubtotal As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
            Dim dDisc As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC")
            Dim dTotal As Double = dSubtotal - dDisc
            If bAdaPoin Then
                Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                Dim dPOIN As Double = (CDbl(GetFieldValue("MBARANG", "KLP='" & SqlText(sKLP) & "' AND KODE='" & SqlText(sKode) & "'", "POIN", "")) * CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "POIN", dPOIN)
            End If
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
            HitungHPP()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the NAMA column with no item name puts focus back on NAMA and opens the item prompt,
    ''' and bPromptGrid records that the prompt came from the grid. On Error Resume Next skips any
    ''' failure in this handler.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        On Error Resume Next
        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    bPromptGrid = True
                End If
            Case "GD"
            Case "HARGA"
        End Select
    End Sub

    ''' <summary>
    ''' NoAction stops the grid from showing its own invalid-row message.
    ''' </summary>
    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    ''' <summary>
    ''' Key handling runs only when the grid has rows.
    ''' </summary>
    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then

                    ' The focused row's invoice, group, code, warehouse and price are copied into
                    ' the shared sn fields before the serial-number dialog opens.
                    snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                    snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                    snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                    snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                    snHarga = CType(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"), Double)

                    Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
                    ' Only serial-tracked rows open the dialog, which is set to the TGANTIRETURC
                    ' mode with this row's RECNUM, item name and invoice number; the reference is
                    ' cleared once the modal dialog closes.
                    If sTracking = "1" Then
                        bCtrl_F4 = False
                        frmNewSN.Refresh()
                        frmNewSN.sRecnuMBARANG = sRecnum
                        frmNewSN.Text = "Serial Number - Ganti Retur"
                        frmNewSN.sn_Form = frmNewSN.sForm.TGANTIRETURC
                        frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                        frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                        frmNewSN.ShowDialog()
                        frmNewSN = Nothing

                    End If
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' Escape sets bEscGrid and moves focus to the discount field, but only when no
                ' cell editor is still open.
                bEscGrid = True
                GridView1.Focus()
                If Not GridView1.IsEditing Then txtDisc.Focus()

            End If
        End If
    End Sub

End Class
