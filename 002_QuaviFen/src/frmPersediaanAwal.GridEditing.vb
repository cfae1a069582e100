' Edits the detail lines of an opening-stock entry in GridView1 and writes each committed row to
' the database. Key presses and column-focus changes set the shared flags bEscGrid and
' bPromptGrid, and the next ValidateRow consumes each flag to reject exactly one commit.
' ValidateRow first checks that the header row exists in TPERSEDIAANAWALA, then checks the item,
' warehouse access and quantity. Only a row that passes reaches RowUpdated. RowUpdated saves the
' row through SaveGridData and branches on TRACKING to open the serial-number dialog, update
' serial prices, or rerun cost, stock and supplier-credit routines. The shared fields snNota,
' snKLP, snKode, snGD and snHarga carry the current row's values to the serial-number form.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports BELREVEX.CELLULAR

Partial Public Class frmPersediaanAwal
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for a quoted SQL literal by doubling backslashes first and then single
    ''' quotes, so O'K\1 becomes O''K\\1. Row and user values spliced into the SQL below pass
    ''' through it.
    ''' </summary>
    Private Shared Function SqlStr(ByVal sValue As String) As String
        Return Replace(Replace(sValue, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' When focus leaves the NAMA column of a row whose NAMA is still empty, focus goes back to
    ''' NAMA and PromptBRG is called.
    ''' </summary>
    Private Sub GridView1_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GridView1.FocusedColumnChanged
        ' Any error is skipped and execution continues with the next statement, for example when
        ' PrevFocusedColumn is Nothing.
        On Error Resume Next

        Select Case e.PrevFocusedColumn.FieldName
            Case "NAMA"
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString = "" Then
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Call PromptBRG()
                    ' The flag makes the next ValidateRow reject the row once, so returning from
                    ' the prompt does not commit a row without an item. The value 1 is tested
                    ' there as a Boolean.
                    bPromptGrid = 1
                End If
            Case "GD"

            Case "HARGA"

        End Select

    End Sub

    ''' <summary>
    ''' Suppresses the grid's own error dialog for rejected rows, because ValidateRow already shows
    ''' its own message box. The row stays in edit mode.
    ''' </summary>
    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub


    ''' <summary>
    ''' Keys act only when the grid has at least one row. Delete goes to DeleteGrid, F11 opens
    ''' serial numbers for a saved row, and Escape arms a one-time rejection of the next validation.
    ''' </summary>
    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown

        Dim RECNUMB As String

        If GridView1.RowCount > 0 Then
            If e.KeyCode = Keys.Delete Then
                DeleteGrid()
            ElseIf (e.KeyCode = Keys.F11) Then
                '**** TAMBAHAN SERIAL NUMBER ****
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
                    ' The shared sn fields and txtRecnum take the row's NO_FAKTUR, KLP, KODE, GD,
                    ' HARGA and RECNUM for use by the serial-number form.
                    snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_FAKTUR").ToString
                    snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
                    snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
                    snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
                    snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")

                    RECNUMB = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
                    txtRecnum.Text = RECNUMB

                    ' Only rows with TRACKING "1" open the dialog. sn_Form points it at
                    ' TPERSEDIAANAWALC, and ShowDialog blocks until the dialog closes.
                    If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                        frmNewSN.Refresh()
                        frmNewSN.sRecnuMBARANG = RECNUMB
                        frmNewSN.Text = "Serial Number - Persediaan Awal"
                        frmNewSN.sn_Form = frmNewSN.sForm.TPERSEDIAANAWALC
                        frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                        frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                        frmNewSN.ShowDialog()
                        frmNewSN = Nothing
                    End If

                End If
            ElseIf e.KeyCode = Keys.Escape Then
                ' The flag makes the next ValidateRow reject the row once, so Escape does not
                ' commit a half-filled row. Focus moves to txtKet only when no cell editor is
                ' open.
                bEscGrid = True
                GridView1.Focus()
                If Not GridView1.IsEditing Then
                    txtKet.Focus()
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Checks run in a fixed order: header exists, then the one-shot Escape and prompt flags, then
    ''' per-column checks, totals, and finally a negative-stock check for saved rows. On a failure
    ''' the handler sets e.Valid to False, shows a message and focuses the failing column.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow

        ' Lines cannot be stored until the header for txtFaktur exists. The pending edit is
        ' discarded rather than kept for correction.
        If bValidFieldValue("TPERSEDIAANAWALA", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
        Else

            Dim dv = DirectCast(sender, ColumnView)

            ' Each flag is cleared as it is consumed. Only the first validation after Escape or
            ' the prompt is rejected, and the next attempt runs the full checks.
            If bEscGrid Then
                bEscGrid = False
                e.Valid = False
            Else
                If bPromptGrid Then
                    bPromptGrid = False
                    e.Valid = False
                Else
                    ' Checks follow the order of the Columns collection and stop at the first
                    ' failure. If NAMA comes first, an empty NAMA is reported before any GD
                    ' problem.
                    For Each dvColumn As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
                        If dvColumn.FieldName = "NAMA" Then
                            If IsDBNull(dv.GetRowCellValue(e.RowHandle, "NAMA")) Or dv.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                                e.Valid = False
                                MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                                GridView1.FocusedColumn = GridView1.Columns("NAMA")
                                Exit Sub
                            End If
                        ElseIf dvColumn.FieldName = "GD" Then
                            If IsDBNull(dv.GetRowCellValue(e.RowHandle, "GD")) Or dv.GetRowCellValue(e.RowHandle, "GD").ToString = "" Then
                                e.Valid = False
                                MsgBox("Gudang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                                GridView1.FocusedColumn = GridView1.Columns("GD")
                                Exit Sub
                            Else
                                ' A user whose upper-cased name is ADMINISTRATOR skips every
                                ' warehouse access check.
                                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                    If bMultiCabang = False Then
                                        ' With a single branch, an MLOGIN_GD setting of "0" in
                                        ' MSYSTEM means warehouses are restricted per user in
                                        ' MLOGIN_GD. Any other value only requires the code to
                                        ' exist in MGUDANG.
                                        If GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString = "0" Then
                                            If bValidFieldValue("MLOGIN_GD", "GD='" & SqlStr(dv.GetRowCellValue(e.RowHandle, "GD").ToString) & "' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                                ' A user mapped to GD 'SG' in MLOGIN_GD passes for
                                                ' any warehouse.
                                                If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & SqlStr(sUserName) & "'") = False Then
                                                    e.Valid = False
                                                    MsgBox("Gudang tidak terdaftar di Master User untuk user '" & sUserName & "'.", MsgBoxStyle.Information, "Pesan")
                                                    GridView1.FocusedColumn = GridView1.Columns("GD")
                                                    Exit Sub
                                                End If
                                            End If
                                        Else
                                            If bValidFieldValue("MGUDANG", "KODE='" & SqlStr(dv.GetRowCellValue(e.RowHandle, "GD").ToString) & "'") = False Then
                                                e.Valid = False
                                                MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                                GridView1.FocusedColumn = GridView1.Columns("GD")
                                                Exit Sub
                                            End If
                                        End If
                                    Else
                                        ' With several branches the code must exist in MGUDANG.
                                        ' Unless bAdaToko is set, it must also have CABANG equal
                                        ' to sToko.
                                        If bValidFieldValue("MGUDANG", "KODE='" & SqlStr(dv.GetRowCellValue(e.RowHandle, "GD").ToString) & "' " & IIf(bAdaToko, "", "AND CABANG='" & SqlStr(sToko) & "'") & "") = False Then
                                            e.Valid = False
                                            MsgBox("Salah pengisian di kolom gudang.", MsgBoxStyle.Information, "Pesan")
                                            GridView1.FocusedColumn = GridView1.Columns("GD")
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                        ElseIf dvColumn.FieldName = "QTY" Then
                            ' A missing quantity, or one below 1, is replaced with 1 instead of
                            ' rejecting the row, so 0 becomes 1.
                            If IsDBNull(dv.GetRowCellValue(e.RowHandle, "QTY")) OrElse dv.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then
                                dv.SetRowCellValue(e.RowHandle, "QTY", 1)
                            End If
                        End If
                    Next

                    '****** HIT TOTAL GRID ********
                    HitTotalGrid()

                    ' The negative-stock check runs only for rows that are not the new-item row
                    ' and have TRACKING "2".
                    If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
                        '*********** VALID SN ***************
                        If dv.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "2" Then
                            Dim nStockSekarang As Double = ModuleProject.GetStock(dv.GetRowCellValue(e.RowHandle, "KLP").ToString, dv.GetRowCellValue(e.RowHandle, "KODE").ToString, dv.GetRowCellValue(e.RowHandle, "GD").ToString)
                            Dim nQtyEditsBefore As Double = GetFieldValue("TPERSEDIAANAWALB", "RECNUM='" & SqlStr(dv.GetRowCellValue(e.RowHandle, "RECNUM").ToString) & "'", "QTY", "")
                            ' The edit is judged by the stock left after swapping the saved
                            ' quantity for the new one: new QTY plus current stock minus saved
                            ' QTY. With stock 5, saved 8 and new 2, the result is 2 + (5 − 8) =
                            ' −1, so the edit is refused. A new quantity of 3 gives 0 and passes.
                            Dim nQtyEditsNow As Double = CDbl(dv.GetRowCellValue(e.RowHandle, "QTY")) + (nStockSekarang - nQtyEditsBefore)

                            If nQtyEditsNow < 0 Then
                                e.Valid = False
                                MsgBox("Tidak bisa rubah. Karena akan menyebabkan Qty minus.", MsgBoxStyle.Information, "Message")
                                GridView1.FocusedColumn = GridView1.Columns("QTY")
                                Exit Sub
                            End If
                        End If

                    End If
                    '*********

                End If
            End If

        End If


    End Sub


    ''' <summary>
    ''' Runs after a row passes validation and is committed in the grid. It saves the row and then
    ''' does the follow-up work its TRACKING code requires.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated

        Dim bNewRecord As Boolean = False

        Dim sKLP As String
        Dim sKode As String
        Dim sGudang As String
        Dim nQTY As Double
        Dim sTracking As String
        Dim sNamaBarang As String
        Dim sRecnumBarang As String
        Dim sInPOS As String = ""

        ' New-row status is taken from e.RowHandle before saving. It later decides the RECNUM
        ' lookup, the serial dialog, the HPP step and the STOCK_KOSONG update.
        If GridView1.IsNewItemRow(e.RowHandle) = True Then
            bNewRecord = True
        End If

        ' Cell values are copied into locals before SaveGridData, so later steps use the values as
        ' they were before the save.
        sKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        sKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        sGudang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        nQTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        sTracking = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        sNamaBarang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString

        sRecnumBarang = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

        Dim sStockKosong As String = ""

        '*** Stock Kosong ***
        If GetFieldValue("MGUDANGDETIL", "KLP='" & SqlStr(sKLP) & "' AND KODE='" & SqlStr(sKode) & "' AND GD='" & SqlStr(sGudang) & "'", "IFNULL(STOCK,0)", "") <= 0 Then
            ' The empty-stock flag is computed before the save, so it reflects MGUDANGDETIL stock
            ' without this line. A NULL stock counts as 0 and therefore as empty.
            sStockKosong = "Y"
        End If

        ' The shared sn fields take the row's price and txtFaktur's number for the serial dialog
        ' and the price update below.
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snNota = txtFaktur.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sGudang

        Dim nQtyOLD As Double = 0
        If bNewRecord = False Then
            '*** ************ ***
            nQtyOLD = GetFieldValue("TPERSEDIAANAWALB", "NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM='" & SqlStr(sRecnumBarang) & "'", "QTY", "")
            '*** ************ ***
        End If

        '*** SIMPAN
        If SaveGridData() = False Then
            ' If saving fails, nothing below runs: there is no serial dialog, no stock
            ' recalculation and no SimpanData.
            Exit Sub
        End If

        ' A newly saved row takes its RECNUM from grid row RowCount − 2. With 6 rows that is row
        ' handle 4.
        If bNewRecord = True Then
            '*** GET RECNUM 
            sRecnumBarang = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString
        End If
        txtRecnum.Text = sRecnumBarang

        With GridView1

            If sTracking = "1" Then

                If bNewRecord = True Then
                    ' If the new RECNUM is not in TPERSEDIAANAWALB, the grid is reloaded and the
                    ' handler ends without the serial dialog or SimpanData.
                    If bValidFieldValue("TPERSEDIAANAWALB", "RECNUM='" & SqlStr(sRecnumBarang) & "'") = False Then

                        Call RefreshGrid(txtFaktur.Text, "")
                        Exit Sub
                    Else
                        '*** SERIAL NUMBER ***
                        frmNewSN.Refresh()
                        frmNewSN.sRecnuMBARANG = sRecnumBarang
                        frmNewSN.Text = "Serial Number - Persediaan Awal"
                        frmNewSN.sn_Form = frmNewSN.sForm.TPERSEDIAANAWALC
                        frmNewSN.txtNamaBarang.Text = sNamaBarang
                        frmNewSN.txtNoFaktur.Text = txtFaktur.Text
                        frmNewSN.ShowDialog()
                        frmNewSN = Nothing
                    End If
                Else
                    '*** UPDATE HARGA SN *** 
                    sSQL = "UPDATE STATUS_SN INNER JOIN " & _
                           "(SELECT * FROM TPERSEDIAANAWALC WHERE NO_FAKTUR='" & SqlStr(txtFaktur.Text) & "' AND RECNUM_BARANG='" & SqlStr(sRecnumBarang) & "') T1 " & _
                           "ON STATUS_SN.SN=T1.SN AND STATUS_SN.INPOS=T1.INPOS " & _
                           "SET HARGA=" & Convert.ToDecimal(snHarga).ToString(System.Globalization.CultureInfo.InvariantCulture) & " "
                    ' For an edited serial-tracked line, each STATUS_SN row matching this line's
                    ' TPERSEDIAANAWALC rows on SN and INPOS gets the new price. The invariant
                    ' culture writes the decimal separator as a dot, as in 1500.5.
                    ExecuteSQL(sSQL)
                    '*********************
                End If
            ElseIf sTracking = "2" Then
                '*** PROSES HPP ***
                If bNewRecord = False Then 'HPP HANYA PADA SAAT EDIT
                    ' ProsesHPPedit runs only on edit, using the INPOS stored on the saved line.
                    sInPOS = GetFieldValue("TPERSEDIAANAWALB", "RECNUM='" & SqlStr(sRecnumBarang) & "'", "INPOS", "").ToString
                    Call ProsesHPPedit(sInPOS, sKLP, sKode)
                End If

                ' sp_HitungStock recalculates stock for sToko and the item after both new and
                ' edited lines with TRACKING "2".
                ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "')")

                ' STOCK_KOSONG is written only for new lines: "Y" when the warehouse had no stock
                ' before this line, otherwise empty.
                If bNewRecord = True Then
                    '*** STOCK KOSONG ***
                    ExecuteSQL("UPDATE TPERSEDIAANAWALB SET STOCK_KOSONG='" & sStockKosong & "' WHERE RECNUM='" & SqlStr(sRecnumBarang) & "'")
                End If

            ElseIf sTracking = "4" Then
                ' TRACKING "4" recalculates stock and supplier credit. TRACKING "1" and "2" do not
                ' call UpdateBatasKreditSupplier.
                ExecuteSQL("CALL sp_HitungStock('" & SqlStr(sToko) & "','" & SqlStr(sKLP) & "','" & SqlStr(sKode) & "')")
                Call UpdateBatasKreditSupplier(txtSupp.Text)
            Else
                ' Any other TRACKING value only updates the supplier credit for txtSupp.
                Call UpdateBatasKreditSupplier(txtSupp.Text)
            End If
        End With

        ' Each path that reaches this point sets bEdit and calls SimpanData. The early exits after
        ' a failed save or a missing new RECNUM skip both.
        bEdit = True

        Call SimpanData()

    End Sub

End Class
