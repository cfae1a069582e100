' Handles the item grid of a sales-refund request form, and printing the request. A product picked
' in the lookup fills a grid row. ValidateRow checks it, and RowUpdated writes it through a
' command-builder adapter, then asks for serial numbers or updates the customer's credit and saves
' the header again. The flags bPromptGrid and bEscGrid are shared with the rest of the form and
' make ValidateRow reject exactly one commit. Every row operation requires the header row for the
' current note to exist already. Two print buttons open the same report, and one of them adds a
' child report listing serial numbers per tracked item.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmPengajuanRefundJual
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes text for use inside a single-quoted SQL literal, so a quote in the input cannot end
    ''' the literal; Nothing becomes an empty string so the concatenation never fails.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Runs before the grid commits a row, and the order of the checks matters: the header check
    ''' comes first, then the one-shot flags, then the field rules.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow

        ' Item rows belong to a saved note header, so without a TPENGAJUANREFUNDJUALA row for this
        ' note the edit is refused and discarded entirely.
        If bValidFieldValue("TPENGAJUANREFUNDJUALA", "NO_NOTA='" & SqlText(txtNota.Text) & "'") = False Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", vbExclamation + vbOKOnly, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        Dim unboundView As DevExpress.XtraGrid.Views.Base.ColumnView
        unboundView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)

        ' One-shot flag set elsewhere in the form: it rejects this commit and resets itself, so
        ' the next validation runs normally.
        If bEscGrid = True Then
            bEscGrid = False
            e.Valid = False
            Exit Sub
        End If

        ' PromptBRG sets this flag before calling UpdateCurrentRow, so that commit is rejected and
        ' the row stays open with the filled-in values for the user to finish.
        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If

        ' Rules are applied only to fields that exist as grid columns: NAMA is required and QTY is
        ' defaulted.
        For Each column As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
            If column.FieldName = "NAMA" Then
                If IsDBNull(unboundView.GetRowCellValue(e.RowHandle, "NAMA")) Or unboundView.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", vbInformation + vbOKOnly, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If
            End If

            If column.FieldName = "QTY" Then
                ' A missing quantity, or one below 1, becomes 1.
                If IsDBNull(unboundView.GetRowCellValue(e.RowHandle, "QTY")) OrElse unboundView.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then
                    unboundView.SetRowCellValue(e.RowHandle, "QTY", 1)
                End If

                ' Serial-tracked items are stored with quantity 0, whatever was typed; their
                ' serial numbers are entered after saving, in RowUpdated.
                If unboundView.GetRowCellValue(e.RowHandle, "TRACKING").ToString = "1" Then
                    unboundView.SetRowCellValue(e.RowHandle, "QTY", 0)
                End If
            End If

        Next

        ' Called after the quantity adjustments so the totals see the final values.
        HitTotalGrid()

    End Sub


    ''' <summary>
    ''' Runs after a row passes validation. The focused row's values are captured first because
    ''' SaveGridData reloads the grid through RefreshGrid.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim bNewRecord As Boolean = False
        ' This must be tested before saving, since after the refresh the row is no longer the
        ' new-item row.
        If GridView1.IsNewItemRow(e.RowHandle) = True Then
            bNewRecord = True
        Else
            bNewRecord = False
        End If
        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim sKODE As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim sGD As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        Dim sQty As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        Dim sTrack As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
        Dim sTotal As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL")
        Dim sNamaBarang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        Dim snQtyData As Double = 0

        ' Stored in form-level fields so code outside this method can read the current row's note,
        ' group, code, warehouse and price.
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snNota = txtNota.Text
        snKLP = sKLP
        snKode = sKODE
        snGD = sGD

        ' For an existing row, the quantity stored in the database is read before SaveGridData
        ' overwrites it.
        If bNewRecord = False Then
            snQtyData = GetFieldValue("TPENGAJUANREFUNDJUALB", "NO_NOTA='" & SqlText(txtNota.Text) & "' AND KLP='" & SqlText(sKLP) & "' AND KODE='" & SqlText(sKODE) & "'", "QTY", "")
        End If

        ' If saving fails, stop, so no INPOS, serial or header step runs for a row that was not
        ' stored.
        Dim bhasil As Boolean = SaveGridData()
        If bhasil <> True Then
            Exit Sub
        End If

        ' RECNUM is read from handle RowCount - 2 of the refreshed grid and treated as the record
        ' just saved; with four rows it comes from handle 2.
        Dim sRecnum As String = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString

        If bNewRecord = True Then
            ' Only new rows get INPOS, computed from "KLP.KODE"; for example KLP "01" and KODE
            ' "A5" pass "01.A5".
            ExecuteSQL("UPDATE TPENGAJUANREFUNDJUALB SET INPOS='" & SqlText(GetINPOS(sKLP & "." & sKODE)) & "' WHERE RECNUM='" & SqlText(sRecnum) & "'")
        End If

        With GridView1
            ' A new tracked item opens the serial-number dialog linked to the row's RECNUM. An
            ' untracked item updates the customer's credit limit instead. An existing tracked row
            ' does neither.
            If sTrack = "1" Then
                If bNewRecord = True Then
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRecnum
                    frmNewSN.Text = "Serial Number - Pengajuan Refund Jual"
                    frmNewSN.sn_Form = frmNewSN.sForm.TPENGAJUANREFUNDJUALC
                    frmNewSN.lblNamaBarang.Text = sNamaBarang
                    frmNewSN.ShowDialog()
                    ' Clears the default form instance so the next use creates a fresh dialog
                    ' without values left over from this one.
                    frmNewSN = Nothing
                End If
            Else
                UpdateBatasKreditPelanggan(txtPelanggan.Text)
            End If
        End With

        ' SimpanData runs with bEdit set, because by this point the header is known to exist
        ' (ValidateRow checked it).
        bEdit = True
        SimpanData()

    End Sub
    ''' <summary>
    ''' Returns True only when the current row commits and the adapter update completes; otherwise
    ''' it stays False. The grid is refreshed even when UpdateCurrentRow fails, but an exception
    ''' shows its message and skips the refresh.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView
            view = CType(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            ' Pushes the active editor's pending value into the row before committing, so the last
            ' typed cell is not lost.
            view.CloseEditor()
            If (view.UpdateCurrentRow()) Then
                Dim sqlCb As MySqlCommandBuilder
                sqlCb = New MySqlCommandBuilder(daTrading)
                ' With OverwriteChanges, the generated UPDATE matches rows by key only, so the
                ' grid's values replace the stored ones without a concurrency check.
                sqlCb.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = sqlCb.GetUpdateCommand
                ' Sends every pending insert, update and delete in dtTrading through daTrading;
                ' the builder supplies any command that is not set.
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If
            RefreshGrid(txtNota.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

#Region "PROMPT BARANGG"

    ''' <summary>
    ''' Works only on the new-item row. It builds the product lookup with stock summed over the
    ''' warehouse detail rows; the LEFT JOIN plus IFNULL gives 0 for products that have no stock
    ''' rows.
    ''' </summary>
    Private Sub PromptBRG()

        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            If bAdaToko = True Then
                sAdaToko = txtToko.Text
            End If
            ' With multiple stores enabled and a store other than "00", stock is limited to that
            ' store and a TOKO column is added; store "03" adds ",'03' AS TOKO" and "AND
            ' '03'=B.TOKO". Otherwise stock is summed across all rows.
            sSQL = "SELECT * FROM (" & _
                  "SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & _
                  IIf(bMultiToko = True, IIf(txtToko.Text = "00", "", ",'" & SqlText(txtToko.Text) & "' AS TOKO"), "") & _
                  " FROM MBARANG A LEFT JOIN MGUDANGDETIL B " & _
                  "ON A.KLP=B.KLP AND A.KODE=B.KODE " & _
                  IIf(bMultiToko = True, IIf(txtToko.Text = "00", "", "AND '" & SqlText(txtToko.Text) & "'=B.TOKO"), "") & _
                  " GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" & _
                  IIf(bMultiToko = True, IIf(txtToko.Text = "00", "", ",B.TOKO"), "") & ") TBA "

            ' The header, width and visibility arrays line up with the query columns by position,
            ' and sValues comes back in the same order: 0 NAMA, 2 TRACKING, 6 KODE, 7 KLP, 8
            ' SATUAN.
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", _
                             New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False, _
                              New String() {"NAMA"}, New Integer() {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, True, True, True, False, False, False, IIf(bAdaToko = True, True, False)}, False) = True Then

                ' Set before filling so that the UpdateCurrentRow below is rejected once by
                ' ValidateRow; the header check there still runs first.
                bPromptGrid = True
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                    bPromptGrid = True
                    GridView1.AddNewRow()
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("FAKTUR"), "")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                    ' The new row starts with price and total 0, quantity 1, and HARGA_LAMA set to
                    ' the last sale price of the product.
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA_LAMA"), GetHargaJualAkhir(sValues(7), sValues(6)))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNota.Text)
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), "")
                    bPromptGrid = True
                    GridView1.UpdateCurrentRow()
                Else
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("FAKTUR"), "")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA_LAMA"), GetHargaJualAkhir(sValues(7), sValues(6)))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNota.Text)
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), "")
                End If

                GridView1.FocusedColumn = GridView1.Columns("NAMA")
                ' Cleared here as well, because the Else branch never commits and so ValidateRow
                ' would not have consumed the flag.
                bPromptGrid = False
            End If

        End If

    End Sub

    ''' <summary>
    ''' Takes the price from the most recent TJUALA sale of the product. It returns 0 when there is
    ''' no sale or on any error, so the lookup never blocks a row from being created.
    ''' </summary>
    Private Function GetHargaJualAkhir(ByVal sKLP As String, ByVal sKODE As String) As Double
        Try
            sSQL = "SELECT A.TGL,B.HARGA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlText(sKLP) & "' AND B.KODE='" & SqlText(sKODE) & "' ORDER BY A.TGL DESC LIMIT 1"
            Dim sds As New DataSet
            sds = GetDataSet("HARGA", sSQL)
            If sds.Tables("HARGA").Rows.Count > 0 Then
                GetHargaJualAkhir = CDbl(sds.Tables("HARGA").Rows(0).Item("HARGA"))
            Else
                GetHargaJualAkhir = 0
            End If
        Catch ex As Exception
            GetHargaJualAkhir = 0
        End Try
    End Function


    ''' <summary>
    ''' Opens the product lookup from the cell's button.
    ''' </summary>
    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown
        ' F1 in the name cell opens the same lookup.
        If e.KeyCode = Keys.F1 Then
            PromptBRG()
        End If
    End Sub

#End Region


    ''' <summary>
    ''' Closes the media panel and moves focus back to the print button.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        panelMedia.Visible = False
        SimpleButton5.Focus()
    End Sub

    ''' <summary>
    ''' Prints the request without a serial listing. The date line is built from the store's city,
    ''' the current day, the month name and the year.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim snNota As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim var_list As String() = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' sUser is the first three letters of the creating user and of the current user,
        ' upper-cased. For example, "admin" and "kasir" give "ADM/KAS". A shorter name is used
        ' whole.
        Dim val_list As String() = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, _
                                    Microsoft.VisualBasic.Left(GetFieldValue("TPENGAJUANREFUNDJUALA", "NO_NOTA='" & SqlText(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, _
                                    (AttributToko.sKota & " , " & Now.Day & " " & GetNamaBulan(Now.Month) & " " & Now.Year)}
        ' bPrint is passed to the report call and then reset to False so the next print starts
        ' with it off; the note is reloaded afterwards.
        ShowReportRibbon(Application.StartupPath & "\Report\FPengajuanRefundJual.repx", "[NO_NOTA] = '" & snNota & "'", var_list, val_list, "Print Faktur Refund Penjualan", bPrint, True, "", "", Nothing, Nothing, ModuleProject.eJTrans.PengajuanRefundJual, txtNota.Text, False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        RefreshData(txtNota.Text)
    End Sub


    ''' <summary>
    ''' Collects a serial listing: each tracked item adds its name line, then its serials on one
    ''' line separated by two spaces. Item X with serials A1 and B2 gives "X", then "A1  B2  ". An
    ''' item with no serials adds only its name.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim snNota As String = txtNota.Text

        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim sText As String = ""

        Dim ds As New DataSet
        ds = GetDataSet("TPENGAJUANREFUNDJUALB", "SELECT * FROM TPENGAJUANREFUNDJUALB WHERE NO_NOTA='" & SqlText(txtNota.Text) & "'")
        If ds.Tables("TPENGAJUANREFUNDJUALB").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("TPENGAJUANREFUNDJUALB").Rows.Count - 1
                If ds.Tables("TPENGAJUANREFUNDJUALB").Rows(i).Item("TRACKING").ToString = "1" Then
                    sText = sText & ds.Tables("TPENGAJUANREFUNDJUALB").Rows(i).Item("NAMA").ToString & vbCrLf
                    Dim dsx As New DataSet
                    dsx = GetDataSet("TPENGAJUANREFUNDJUALC", "SELECT * FROM TPENGAJUANREFUNDJUALC WHERE NO_NOTA='" & SqlText(txtNota.Text) & "' AND KLP='" & SqlText(ds.Tables("TPENGAJUANREFUNDJUALB").Rows(i).Item("KLP").ToString) & "' AND KODE='" & SqlText(ds.Tables("TPENGAJUANREFUNDJUALB").Rows(i).Item("KODE").ToString) & "'")
                    If dsx.Tables("TPENGAJUANREFUNDJUALC").Rows.Count > 0 Then
                        For j As Integer = 0 To dsx.Tables("TPENGAJUANREFUNDJUALC").Rows.Count - 1
                            sText = sText & dsx.Tables("TPENGAJUANREFUNDJUALC").Rows(j).Item("SN").ToString & "  "
                        Next
                        sText = sText & vbCrLf
                    End If
                End If
            Next
        End If

        ' ListingSN goes to the main report here and to the child report below.
        Dim var_list As String() = {"ListingSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim val_list As String() = {sText, AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, _
                                    Microsoft.VisualBasic.Left(GetFieldValue("TPENGAJUANREFUNDJUALA", "NO_NOTA='" & SqlText(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, _
                                    (AttributToko.sKota & " , " & Now.Day & " " & GetNamaBulan(Now.Month) & " " & Now.Year)}

        Dim child_var_list As String() = {"ListingSN"}
        Dim child_values_list As String() = {sText}

        ' The second report path is a child report filtered by the same note number, receiving
        ' only the serial listing.
        ShowReportRibbon(Application.StartupPath & "\Report\FPengajuanRefundJual.repx", "[NO_NOTA] = '" & snNota & "'", var_list, val_list, "Print Faktur Refund Penjualan", bPrint, False, _
                         Application.StartupPath & "\Report\FPengajuanRefundJualList.repx", "[NO_NOTA] = '" & snNota & "'", child_var_list, child_values_list, ModuleProject.eJTrans.PengajuanRefundJual, txtNota.Text, False, 1, ModulGlobal.eTipeKertas.HalfContinousForm, "", "", Nothing)

        ' Reset so the next print call starts with bPrint off.
        bPrint = False

        RefreshData(txtNota.Text)
    End Sub

End Class
