' Line-item grid logic for the warehouse transfer form: picking items, validating and saving rows,
' and entering serial numbers. The user opens the item picker with F2 or the lookup button, and
' PromptBRG fills a new grid row. GridView1_ValidateRow then checks that the header exists, the
' item name is set, the quantity is at least 1 and the source warehouse has enough stock. Once a
' row commits, GridView1_RowUpdated saves it through SaveGridData and reloads the note, then
' either opens the serial-number dialog or recalculates stock, and finally calls SimpanData. The
' bPromptGrid flag links PromptBRG to the validator, and RANDOM_ID keys this form's rows in
' IMEITEMP.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Imports DevExpress.XtraReports.UI
Imports BELREVEX
Partial Public Class frmTransferAntarGudang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Escapes a value for use inside single-quoted MySQL literals; Nothing becomes an empty
    ''' string, so a missing text never breaks the concatenated SQL.
    ''' </summary>
    Private Shared Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Runs before the grid commits a row; setting e.Valid to False keeps the row in edit mode, and
    ''' every early Exit Sub leaves the remaining checks unrun.
    ''' </summary>
    Private Sub GridView1_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow

        ' Detail rows need a saved header for the same note number in TTRANSFERGUDANGA, so an
        ' unsaved header cancels the whole row edit rather than just rejecting it.
        If Not bValidFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & SqlText(txtNota.Text) & "'") Then
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang", MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        If GridView1.IsNewItemRow(e.RowHandle) Then

        End If

        Dim V As DevExpress.XtraGrid.Views.Base.ColumnView = sender

        ' PromptBRG sets this flag before committing the row it filled; the first validation pass
        ' after that clears the flag and rejects the commit, so the row stays open for the user to
        ' adjust.
        If bPromptGrid Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        Else
            Dim c As DevExpress.XtraGrid.Columns.GridColumn
            ' Only the NAMA and QTY columns are checked: an empty name rejects the row, while a
            ' missing or below-1 quantity is quietly replaced with 1.
            For Each c In GridView1.Columns
                If c.FieldName = "NAMA" Then
                    If IsDBNull(V.GetRowCellValue(e.RowHandle, "NAMA")) Or V.GetRowCellValue(e.RowHandle, "NAMA").ToString = "" Then
                        e.Valid = False
                        MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                        GridView1.FocusedColumn = GridView1.Columns("NAMA")
                        Exit Sub
                    End If
                ElseIf c.FieldName = "QTY" Then
                    If IsDBNull(V.GetRowCellValue(e.RowHandle, "QTY")) OrElse V.GetRowCellValue(e.RowHandle, "QTY").ToString < 1 Then
                        V.SetRowCellValue(e.RowHandle, "QTY", 1)
                    End If
                End If
            Next

            HitTotalGrid()

            ' These shared sn* fields carry the current note, item and both warehouses to the
            ' serial-number dialog and RefreshStatusSN.
            snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
            snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            snGD = txtDrGD.Text
            snGDke = txtKeGD.Text

            ' New rows skip the stock check because no stored quantity exists yet to compare
            ' against.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                Exit Sub
            End If

            Dim dQty As Double = GetFieldValue("TTRANSFERGUDANGB", "RECNUM='" & SqlText(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString) & "'", "QTY", "")

            ' The stock check runs only when the quantity differs from the stored one. For
            ' example, if the stored QTY is 3 and the row now holds 5, then 5 is compared with the
            ' source warehouse's stock; if GetStock returns 4, the row is rejected and the message
            ' reports 4 units.
            If CDbl(V.GetRowCellValue(e.RowHandle, "QTY")) <> dQty Then
                If CDbl(V.GetRowCellValue(e.RowHandle, "QTY")) > GetStock(V.GetRowCellValue(e.RowHandle, "KLP").ToString, V.GetRowCellValue(e.RowHandle, "KODE").ToString, txtDrGD.Text) Then
                    e.Valid = False
                    MsgBox("Stock untuk barang " & V.GetRowCellValue(e.RowHandle, "NAMA").ToString & " tidak mencukupi. Sisa stock di Gudang " & txtDrGD.Text & ", " & (GetStock(V.GetRowCellValue(e.RowHandle, "KLP").ToString, V.GetRowCellValue(e.RowHandle, "KODE").ToString, txtDrGD.Text)) & " unit.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("QTY")
                    Exit Sub
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs after the grid accepts a row: it saves to the database, handles serial numbers or stock
    ''' according to the item's TRACKING value, and then saves the whole note.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated

        Dim bNewrow As Boolean = GridView1.IsNewItemRow(e.RowHandle)

        ' The values are read before SaveGridData, because that call reloads the grid and the
        ' focused row may change.
        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        Dim sKode As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        Dim dQty As Double = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY")
        Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString

        Dim sDariGD As String = txtDrGD.Text
        Dim sKeGD As String = txtKeGD.Text

        Dim sNama As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
        Dim sRECNUM As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        snNota = txtNota.Text
        snKLP = sKLP
        snKode = sKode
        snGD = sDariGD
        snGDke = sKeGD

        Dim dStock As Double = 0
        If Not bNewrow Then
            dStock = CELLULAR.GetFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & SqlText(txtNota.Text) & "' AND RECNUM='" & SqlText(sRECNUM) & "'", "QTY", "")
        End If

        ' If the save fails, neither the serial-number step nor SimpanData runs.
        If Not SaveGridData() Then Exit Sub

        ' After the refresh, the last row of the reloaded table is taken as the line just saved.
        ' This relies on the refreshed data listing it last.
        sRECNUM = dtTrading.Rows(dtTrading.Rows.Count - 1)("RECNUM").ToString

        With GridView1
            If sTracking = "1" Then

                ' For serial-tracked items (TRACKING "1"), a newly added line opens the
                ' serial-number dialog with a cleared IMEITEMP for this form's RANDOM_ID, while an
                ' edited line only refreshes its serial status.
                If bNewrow Then
                    'kalo ada SN nya di save ke IMEI temp > d save final disave detail
                    ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & SqlText(RANDOM_ID) & "'")
                    bCtrl_F4 = False
                    'kalo tracking SN
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = sRECNUM
                    frmNewSN.Text = "Serial Number - Transfer Gudang"
                    frmNewSN.sn_Form = frmNewSN.sForm.TTRANSFERGUDANGC
                    frmNewSN.txtNamaBarang.Text = sNama
                    frmNewSN.txtNoFaktur.Text = txtNota.Text
                    frmNewSN.ShowDialog()
                    frmNewSN = Nothing
                Else

                    'naik/turun harus ngatur item yg copy Temp
                    RefreshStatusSN(snKLP, snKode)

                End If

            ElseIf sTracking = "2" Then
                ' Items with TRACKING "2" or "4" have their stock recalculated by the stored
                ' procedure for the current store and item; other values skip this step.
                ExecuteSQL("CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(sKLP) & "','" & SqlText(sKode) & "')")
            ElseIf sTracking = "4" Then
                ExecuteSQL("CALL sp_HitungStock('" & SqlText(sToko) & "','" & SqlText(sKLP) & "','" & SqlText(sKode) & "')")
            End If

        End With

        ' bEdit is set first so that SimpanData treats the note as an existing one.
        bEdit = True
        SimpanData()

    End Sub

    ''' <summary>
    ''' This commits the focused row to the database and then reloads the note. Errors are only
    ''' shown in a message box, and then it returns False.
    ''' </summary>
    Private Function SaveGridData() As Boolean

        Try

            ' Closing the editor pushes any in-progress cell value into the row before
            ' UpdateCurrentRow tries to commit it.
            Dim V As DevExpress.XtraGrid.Views.Base.ColumnView = grdGrid.FocusedView
            V.CloseEditor()

            If V.UpdateCurrentRow Then
                Dim commandBuilder As New MySqlCommandBuilder(daTrading)
                ' OverwriteChanges makes the generated UPDATE match rows by primary key only, so
                ' changes made by others since loading do not block the write. The builder also
                ' supplies the insert and delete commands that daTrading.Update needs for added
                ' and removed rows.
                commandBuilder.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = commandBuilder.GetUpdateCommand
                daTrading.Update(dtTrading)

            End If
            ' The result is set before the reload, so an exception from RefreshGrid still leaves
            ' the function returning True. It also returns True when UpdateCurrentRow refuses to
            ' commit.
            SaveGridData = True

            RefreshGrid(txtNota.Text, "")

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Works only on the grid's new-item row. It lets the user choose an active item that is not
    ''' serial-tracked (TRACKING other than "1") and fills that row with defaults.
    ''' </summary>
    Private Sub PromptBRG()

        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If bAdaToko Then sAdaToko = txtToko.Text

        ' In multi-store mode with a store other than "00", the query adds a TOKO column set to
        ' the store code; PERSEDIAAN is always returned as 0.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
                        IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",'" & SqlText(txtToko.Text) & "' AS TOKO"), "") & " FROM MBARANG A WHERE A.AKTIF=1" &
                       " AND A.TRACKING<>'1') TBA "

        ' sValues follows the query's column order: 0 NAMA, 2 TRACKING, 6 KODE, 7 KLP and 8
        ' SATUAN. The price is the latest purchase price, and quantity, discount and total start
        ' as 1, 0, 0 and 0.
        If ShowPromptBarang("Prompt Barang",
                            sSQL, "MBARANG",
                            New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False,
                            New String() {"NAMA"},
                            New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0, 60},
                            New Boolean() {True, False, True, False, True, True, False, False, False, IIf(bAdaToko, True, False)}, False) Then

            ' bPromptGrid is raised before UpdateCurrentRow, so ValidateRow rejects this
            ' programmatic commit once; it is lowered again once filling is done.
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), GetHargaBeliAkhir(sValues(7), sValues(6)))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNota.Text)
                ' The warehouse is the user's GD from MLOGIN when that is not empty, otherwise
                ' MSYSTEM.GD7. Because IIf evaluates both branches, all three lookups run every
                ' time.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD7", "").ToString))
                ' GetINPOS receives the key as KLP and KODE joined by a dot; for example, KLP "A1"
                ' with KODE "001" gives "A1.001".
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                bPromptGrid = True
                GridView1.UpdateCurrentRow()

            Else
                ' If the focused row is no longer the new-item row after the picker closes, the
                ' same fields are written to it without adding a row or committing it.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), GetHargaBeliAkhir(sValues(7), sValues(6)))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNota.Text)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & SqlText(sUserName) & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD7", "").ToString))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))

            End If

            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False

        End If

    End Sub

    ''' <summary>
    ''' Returns the most recent price by TGL for the item across opening-stock and purchase records,
    ''' or 0 when there is none or the query fails.
    ''' </summary>
    Private Function GetHargaBeliAkhir(sKLP As String, sKODE As String) As Double
        Try
            sSQL = "SELECT * FROM(SELECT A.TGL,B.HARGA FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlText(sKLP) & "' AND B.KODE='" & SqlText(sKODE) & "'" & vbCrLf
            sSQL &= "UNION ALL" & vbCrLf
            sSQL &= "SELECT A.TGL,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlText(sKLP) & "' AND B.KODE='" & SqlText(sKODE) & "') T1 ORDER BY T1.TGL DESC LIMIT 1"

            Dim dsHarga As New DataSet
            Dim drHarga As DataRow

            dsHarga = GetDataSet("HARGA", sSQL)

            If (dsHarga.Tables("HARGA").Rows.Count > 0) Then
                drHarga = dsHarga.Tables("HARGA").Rows(0)
                Return (drHarga.Item("HARGA"))
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try

    End Function

    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(sender As Object, e As KeyEventArgs) Handles reLookNama.KeyDown

        ' F2 opens the item picker. Shift+F4 opens the serial-number dialog for the entire note
        ' instead of a single line.
        If e.KeyCode = Keys.F2 Then
            PromptBRG()
        ElseIf e.Shift And e.KeyCode = Keys.F4 Then

            ' The note's saved serial numbers are copied from TTRANSFERGUDANGC into IMEITEMP under
            ' this form's RANDOM_ID, with HPP_SN set to 0 and GD left empty, after clearing older
            ' rows for that RANDOM_ID.
            ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & SqlText(RANDOM_ID) & "'")

            sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
            sSQL &= "SELECT RECNUM_BARANG,NO_NOTA AS NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & SqlText(RANDOM_ID) & "' AS RANDOM_ID FROM TTRANSFERGUDANGC WHERE NO_NOTA='" & SqlText(txtNota.Text) & "' ORDER BY RECNUM "
            ExecuteSQL(sSQL)

            bCtrl_F4 = True
            snNota = txtNota.Text
            ' KLP and KODE are cleared so that the dialog is not tied to one item, and bCtrl_F4
            ' tells it that whole-note mode is in effect.
            snKLP = ""
            snKode = ""
            snGD = txtDrGD.Text
            snGDke = txtKeGD.Text
            frmNewSN.Refresh()
            frmNewSN.Text = "Serial Number - Transfer Gudang"
            frmNewSN.sn_Form = frmNewSN.sForm.TTRANSFERGUDANGC
            frmNewSN.txtNamaBarang.Text = "[Shift + F4]"
            frmNewSN.txtNoFaktur.Text = txtNota.Text
            frmNewSN.ShowDialog()
            frmNewSN = Nothing

        End If

    End Sub

    ''' <summary>
    ''' Closes the print media panel without printing, by clearing bPrint, and moves focus to
    ''' SimpleButton5.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click

        bPrint = False
        panelMedia.Visible = False
        SimpleButton5.Focus()

    End Sub

End Class
