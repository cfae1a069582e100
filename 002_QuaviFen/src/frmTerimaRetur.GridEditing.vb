' Handles editing of the detail grid on the return-receipt form: it recomputes row totals,
' responds to focus and key events, checks each row against the database before it is committed,
' and runs follow-up database work after it is saved. KeyDown and FocusedColumnChanged set the
' bEscGrid and bPromptGrid flags, and the next ValidateRow call clears them and rejects the row
' without any message. ValidateRow checks the header, then the columns, then recomputes the total,
' then checks the credit limit and stock. RowUpdated then calls SaveGridData and HitungTotal,
' handles serial numbers for TRACKING "1" or stock for TRACKING "2", and ends with SimpanData.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class frmTerimaRetur
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns Nothing unchanged for Nothing and otherwise escapes the value with
    ''' MySqlHelper.EscapeString, so it can sit between the single quotes of the SQL text that every
    ''' query in this file builds by concatenation.
    ''' </summary>
    Private Function SqlEsc(ByVal sValue As String) As String
        If sValue Is Nothing Then Return sValue
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Works only on the focused row: TOTAL = HARGA × QTY − NILAI_DISC, so HARGA 10000, QTY 3 and
    ''' NILAI_DISC 2000 give 28000. If a conversion throws, for example on a DBNull cell, the
    ''' message box shows and the rest is skipped, so POIN, TOTAL and HitungHPP are not updated.
    ''' </summary>
    Private Sub HitTotalGrid()
        Try

            Dim dSubtot As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA") * _
                                GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
            Dim dDiscItem As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC")
            Dim dTotal As Double = dSubtot - dDiscItem

            ' POIN is the POIN value from MBARANG for this row's KLP and KODE times QTY, so 5 per
            ' unit with QTY 3 gives 15; it is set before TOTAL.
            If bAdaPoin Then
                Dim sKlp As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                Dim db As Double = GetFieldValue("MBARANG", "KLP='" & SqlEsc(sKlp) & "' AND KODE='" & SqlEsc(sKode) & "'", "POIN") * GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")

                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "POIN", db)
            End If
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, "TOTAL", dTotal)
            ' HitungHPP is called only after TOTAL has been written back to the row.
            Call HitungHPP()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' When focus leaves an empty NAMA cell, focus is forced back to NAMA and PromptBRG is called.
    ''' Because of On Error Resume Next, a failing statement is skipped and the next one runs; the
    ''' GD and HARGA cases do nothing.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) _
        Handles GridView1.FocusedColumnChanged

        On Error Resume Next

        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString _
                    = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    PromptBRG()
                    ' Set after PromptBRG returns, so the next ValidateRow call rejects the row
                    ' quietly and clears the flag.
                    bPromptGrid = True
                End If
            Case "GD"
            Case "HARGA"
        End Select

    End Sub

    Private Sub GridView1_InvalidRowException(sender As Object, e As InvalidRowExceptionEventArgs) _
        Handles GridView1.InvalidRowException

        ' Stops the grid from reacting on its own to a row marked invalid, so the message boxes in
        ' ValidateRow are the only feedback the user gets.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction

    End Sub

    ''' <summary>
    ''' Acts only when the grid has rows: Delete calls DeleteGrid, F11 opens the serial-number
    ''' dialog for a saved row, and Escape sets bEscGrid.
    ''' </summary>
    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown

        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf e.KeyCode = Keys.F11 Then
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
                    ' The sn fields are form-level state that must be filled before the dialog
                    ' opens; here snNota comes from the row's NO_FAKTUR, while RowUpdated uses
                    ' txtFaktur.Text.
                    snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                    snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                    snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                    snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                    snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
                    Dim recnumSN As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                        frmNewSN.Refresh()
                        frmNewSN.sRecnuMBARANG = recnumSN
                        frmNewSN.Text = "Serial Number - Terima Retur"
                        frmNewSN.sn_Form = frmNewSN.sForm.TTERIMARETURC
                        frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                        frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                        frmNewSN.ShowDialog()
                        ' Setting the My.Forms default instance to Nothing disposes it, so the
                        ' next access to frmNewSN creates a new form with no leftover state.
                        My.Forms.frmNewSN = Nothing
                    End If
                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' The flag is used up by the next ValidateRow, which rejects the pending row
                ' without a message.
                bEscGrid = True
                GridView1.Focus()
                ' Focus moves on to txtDisc only when the grid is not in edit mode after it has
                ' been focused.
                If Not GridView1.IsEditing Then
                    txtDisc.Focus()
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' The order of checks matters: the header check comes before the flag checks, so its warning
    ''' still appears on Escape or after a prompt, and the first failure exits with e.Valid False.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) _
        Handles GridView1.ValidateRow
        ' Detail rows are rejected and the edit is cancelled until a TTERIMARETURA header exists
        ' for the number in txtFaktur.
        If bValidFieldValue("TTERIMARETURA", "NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, _
                   "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        Dim view As ColumnView = CType(sender, ColumnView)
        If bEscGrid Then
            bEscGrid = False
            e.Valid = False
            Exit Sub
        End If

        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If

        Dim col As DevExpress.XtraGrid.Columns.GridColumn
        ' Each check fires only for a column present in the grid, and the first failing check ends
        ' validation.
        For Each col In GridView1.Columns
            If col.FieldName = "NAMA" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "NAMA")) Or _
                    view.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If

            If col.FieldName = "GD" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "GD")) Or _
                    view.GetRowCellValue(e.RowHandle, "GD").ToString = "" Then
                    e.Valid = False
                    MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("GD")
                    Exit Sub
                ElseIf sUserName.ToUpper <> "ADMINISTRATOR" Then
                    'Cek user beda gudang
                    If bMultiCabang = False Then
                        ' These checks are skipped for the user ADMINISTRATOR, compared in upper
                        ' case. In single-branch mode, when the MLOGIN_GD setting in MSYSTEM is
                        ' "0", the user must be mapped in MLOGIN_GD to the row's GD; any other
                        ' setting only requires that GD exists in MGUDANG.
                        Dim cLogGD As String = GetFieldValue("MSYSTEM", , "MLOGIN_GD").ToString
                        If cLogGD = "0" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='" & SqlEsc(view.GetRowCellValue(e.RowHandle, "GD").ToString) & "' AND UID='" & SqlEsc(sUserName) & "'") = False Then
                                ' A mapping of the user to GD "SG" is accepted in place of a
                                ' mapping to the row's own GD.
                                If bValidFieldValue("MLOGIN_GD", "GD='" & "SG" & "' AND UID='" & SqlEsc(sUserName) & "'") = False Then
                                    e.Valid = False
                                    MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                    GridView1.FocusedColumn = GridView1.Columns("GD")
                                    Exit Sub
                                End If
                            End If
                        Else
                            If bValidFieldValue("MGUDANG", "KODE='" & SqlEsc(view.GetRowCellValue(e.RowHandle, "GD").ToString) & "'") = False Then
                                e.Valid = False
                                MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                GridView1.FocusedColumn = GridView1.Columns("GD")
                                Exit Sub
                            End If
                        End If

                    Else
                        ' In multi-branch mode GD must exist in MGUDANG, and when bAdaToko is
                        ' False it must also belong to CABANG sToko.
                        If bValidFieldValue("MGUDANG", "KODE='" & SqlEsc(view.GetRowCellValue(e.RowHandle, "GD").ToString) & "' " & IIf(bAdaToko = True, "", "AND CABANG='" & SqlEsc(sToko) & "'") & "") = False Then
                            e.Valid = False
                            MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                            GridView1.FocusedColumn = GridView1.Columns("GD")
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' An empty QTY or one below 1 becomes 1; in the same way an empty HARGA or one below 1
            ' becomes 0 below.
            If col.FieldName = "QTY" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "QTY")) OrElse _
                    view.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then
                    view.SetRowCellValue(e.RowHandle, "QTY", 1)

                End If

            End If

            If col.FieldName = "HARGA" Then
                If IsDBNull(view.GetRowCellValue(e.RowHandle, "HARGA")) OrElse _
                    view.GetRowCellValue(e.RowHandle, "HARGA").ToString < 1 Then
                    view.SetRowCellValue(e.RowHandle, "HARGA", 0)

                End If

            End If

        Next

        ' TOTAL is recomputed through the focused row before the credit check reads it back
        ' through e.RowHandle.
        Call HitTotalGrid()
        Dim dTotal As Double = 0
        ' For an existing row only the change counts toward credit: a saved TOTAL of 50000 in
        ' TTERIMARETURB and a new one of 80000 give 30000. A new row counts its full TOTAL.
        If Not GridView1.IsNewItemRow(e.RowHandle) Then
            dTotal = view.GetRowCellValue(e.RowHandle, "TOTAL") - GetFieldValue("TTERIMARETURB", "NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "' AND KLP='" & SqlEsc(view.GetRowCellValue(e.RowHandle, "KLP").ToString) & "' AND KODE='" & SqlEsc(view.GetRowCellValue(e.RowHandle, "KODE").ToString) & "'", "TOTAL")
        Else
            dTotal = view.GetRowCellValue(e.RowHandle, "TOTAL")
        End If


        ' A True result rejects the row here with no message of its own.
        If BatasKreditSupplier(txtSupp.Text, dTotal) = True Then
            e.Valid = False
            Exit Sub
        End If

        ' New rows skip the stock check below.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            Exit Sub
        End If

        ' For TRACKING "2" the resulting stock is the new QTY plus (current stock − saved QTY for
        ' this RECNUM). For example, stock 3 with 4 saved and a new QTY of 0 gives −1, so the row
        ' is rejected.
        If view.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
            Dim QtySebelum As Double = GetStock(view.GetRowCellValue(e.RowHandle, "KLP").ToString, view.GetRowCellValue(e.RowHandle, "KODE").ToString, view.GetRowCellValue(e.RowHandle, "GD").ToString)
            Dim QtyTransaksi As Double = GetFieldValue("TTERIMARETURB", "RECNUM='" & SqlEsc(view.GetRowCellValue(e.RowHandle, "RECNUM").ToString) & "'", "QTY")
            Dim QtyAkhir As Double = view.GetRowCellValue(e.RowHandle, "QTY") + (QtySebelum - QtyTransaksi)
            If QtyAkhir < 0 Then
                e.Valid = False
                MsgBox("Tidak bisa rubah. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                GridView1.FocusedColumn = GridView1.Columns("QTY")
                Exit Sub
            End If
        End If


    End Sub

    ''' <summary>
    ''' Reads every value from the focused row before SaveGridData runs. Whether the row is new is
    ''' checked first, because it drives the RECNUM lookup and the choice between the serial-number
    ''' dialog and the price update.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) _
        Handles GridView1.RowUpdated

        Dim bBaru As Boolean = GridView1.IsNewItemRow(e.RowHandle)

        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        Dim dQty As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        Dim sTrack As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim dTotal As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
        Dim sNama As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        Dim recnumSN As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")

        snNota = txtFaktur.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sGD

        Dim snDiscPro As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC")
        Dim snPend As Double = snHarga - (snHarga * (snDiscPro / 100))

        Dim dQtySebelum As Double = 0
        If Not bBaru Then
            dQtySebelum = GetFieldValue("TTERIMARETURB", "NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "' AND RECNUM='" & SqlEsc(recnumSN) & "'", "QTY")

        End If

        ' If saving fails, nothing else runs, including the credit update and SimpanData.
        If Not SaveGridData() Then Exit Sub

        If bBaru Then
            ' After saving, a new row's RECNUM is read from row handle RowCount − 2, and that
            ' value drives the serial-number check and dialog.
            recnumSN = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
        End If

        ' HitungTotal runs before the serial-number and stock work.
        Call HitungTotal()

        With GridView1

            If sTrack = "1" Then
                If bBaru Then
                    ' If that RECNUM is not in TTERIMARETURB, the grid is reloaded and the handler
                    ' exits, which skips UpdateBatasKreditSupplier and SimpanData.
                    If Not bValidFieldValue("TTERIMARETURB", "RECNUM='" & SqlEsc(recnumSN) & "'") Then
                        Call RefreshGrid(txtFaktur.Text)
                        Exit Sub
                    End If
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = recnumSN
                    frmNewSN.Text = "Serial Number - Terima Retur"
                    frmNewSN.sn_Form = frmNewSN.sForm.TTERIMARETURC
                    frmNewSN.txtNamaBarang.Text = sNama.ToString()
                    frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                    frmNewSN.ShowDialog()
                    My.Forms.frmNewSN = Nothing

                Else
                    ' For an edited tracked row, the new HARGA is copied to the STATUS_SN rows
                    ' whose SN and INPOS match the serials recorded for this receipt line.
                    ' InvariantCulture keeps '.' as the decimal separator in the SQL whatever the
                    ' locale.
                    sSQL = _
                        "UPDATE STATUS_SN " & _
                        "INNER JOIN (SELECT * FROM TTERIMARETURC WHERE NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlEsc(recnumSN) & "') T1 ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS " & _
                        "SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    ExecuteSQL(sSQL)

                    sSQL = "SELECT SN,INPOS FROM TTERIMARETURC WHERE NO_FAKTUR='" & SqlEsc(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlEsc(recnumSN) & "'"
                    Dim dsSN As New DataSet
                    dsSN = GetDataSet("TTERIMARETURC", sSQL)
                    If dsSN.Tables("TTERIMARETURC").Rows.Count > 0 Then
                        frmProgress.Show(Me)
                        frmProgress.Text = "Hitung Ulang Harga :"
                        Dim MaxProg As Integer = dsSN.Tables("TTERIMARETURC").Rows.Count
                        frmProgress.PB.Position = 0
                        frmProgress.PB.Properties.Minimum = 0
                        frmProgress.PB.Properties.Maximum = MaxProg
                        frmProgress.PB.Properties.Step = 1
                        ' For each serial, the RECNUM_BARANG of a TTRANSFERGUDANGC record with the
                        ' same SN and a larger INPOS (compared as text) is located. That
                        ' TTRANSFERGUDANGB line gets the new HARGA, and its TOTAL is then
                        ' recomputed from it, so the two updates must stay in this order.
                        For i As Integer = 0 To dsSN.Tables("TTERIMARETURC").Rows.Count - 1
                            Dim recnumGudang As String = GetFieldValue("TTRANSFERGUDANGC", "SN='" & SqlEsc(dsSN.Tables("TTERIMARETURC").Rows(i)("SN").ToString()) & "' AND INPOS>'" & SqlEsc(dsSN.Tables("TTERIMARETURC").Rows(i)("INPOS").ToString()) & "'", "RECNUM_BARANG").ToString()
                            sSQL = "UPDATE TTRANSFERGUDANGB SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlEsc(recnumGudang) & "'"
                            ExecuteSQL(sSQL)
                            sSQL = "UPDATE TTRANSFERGUDANGB SET TOTAL=HARGA*QTY WHERE RECNUM='" & SqlEsc(recnumGudang) & "'"
                            ExecuteSQL(sSQL)
                            sSQL = "UPDATE STATUS_SN SET HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE SN='" & SqlEsc(dsSN.Tables("TTERIMARETURC").Rows(i)("SN").ToString()) & "' AND JFORM='3'"
                            ExecuteSQL(sSQL)
                            ' The label counts down the remaining serials, so with 5 rows it shows
                            ' 4, 3, 2, 1, 0.
                            MaxProg -= 1
                            frmProgress.lblInfo.Text = MaxProg
                            frmProgress.lblInfo.Update()
                            frmProgress.PB.PerformStep()
                            frmProgress.PB.Update()
                        Next
                        frmProgress.Close()
                    End If
                End If
                UpdateBatasKreditSupplier(txtSupp.Text)
            ElseIf sTrack = "2" Then
                If Not bBaru Then
                    ' Edited TRACKING "2" rows first pass their saved INPOS to ProsesHPPedit. Both
                    ' new and edited rows then run sp_HitungStock for sToko, KLP and KODE before
                    ' the credit update.
                    Call ProsesHPPedit(GetFieldValue("TTERIMARETURB", "RECNUM='" & SqlEsc(recnumSN) & "'", "INPOS").ToString, sKLP, sKode)
                End If
                ExecuteSQL("CALL sp_HitungStock('" & SqlEsc(sToko) & "','" & SqlEsc(sKLP) & "','" & SqlEsc(sKode) & "')")

                UpdateBatasKreditSupplier(txtSupp.Text)
            Else
                UpdateBatasKreditSupplier(txtSupp.Text)
            End If
        End With

        ' bEdit is set to True before SimpanData is called, once all the row-level work is done.
        bEdit = True
        Call SimpanData()

    End Sub

End Class
