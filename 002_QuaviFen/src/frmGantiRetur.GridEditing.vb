' Records goods that replace a customer's returned items and manages the lines of that document in
' GridView1. PromptBRG builds a query of what the customer returned less what has already been
' replaced, and PromptGD picks a warehouse; both write the row picked in ShowPrompt from the
' shared sValues array into the new-item row or the focused row. Saved lines go to the serial
' dialog (frmSN) or the line edit dialog (frmEdit), which read their cells and note the row in
' iLastRow. CekQtyT1 and HitungHPP rewrite TGANTIRETURB in the database, and RefreshGrid and
' HitungTotal then reload the lines and the header. Printing runs across three panels in order,
' carrying bStruct and bPrint from one click to the next until a form button runs the report.
Imports BELREVEX.CELLULAR
Partial Public Class frmGantiRetur
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub PromptBRG()
        ' Only the new-item row opens the item prompt; on a saved line the lookup button does
        ' nothing.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then Return

        ' T1 totals the customer's returned quantity per item, tracking and unit, with the average
        ' return price, leaving out returns whose REF is 'POTONG NOTA'; SISA is that total less
        ' what has been replaced.
        sSQL = "SELECT T1.NAMA,T1.PN,T1.TRACKING,(T1.QTY-IFNULL(T2.QTY,0)) AS SISA,T1.HARGA,T1.MIN_JUAL,T1.KODE,T1.KLP,T1.SATUAN FROM(" & vbCrLf
        sSQL += "SELECT SUM(B.QTY) AS QTY,B.KLP,B.KODE,MBarang.NAMA,MBarang.PN,B.TRACKING,AVG(B.HARGA) AS HARGA,MBarang.MIN_JUAL,B.SATUAN FROM TReturJualA A " & vbCrLf
        sSQL += "INNER JOIN TReturJualB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL += "INNER JOIN MBarang ON B.KLP=MBarang.KLP AND B.KODE=MBarang.KODE " & vbCrLf
        ' The customer code goes into the SQL as a literal with backslashes and single quotes
        ' doubled, so a code such as O'NEIL stays one string; the same is done in the T2 subquery.
        sSQL += "WHERE A.REF<>'POTONG NOTA' AND A.PELANGGAN='" & txtPelanggan.Text.Replace("\", "\\").Replace("'", "''") & "' " & vbCrLf
        sSQL += "GROUP BY B.KLP,B.KODE,MBarang.NAMA,MBarang.PN,B.TRACKING,MBarang.MIN_JUAL,B.SATUAN" & vbCrLf
        sSQL += ") T1 " & vbCrLf
        sSQL += "LEFT JOIN" & vbCrLf
        ' Replacements are totalled per KLP, KODE, TRACKING and SATUAN, then matched back to the
        ' return row with the same item, tracking number and unit.
        sSQL += "(SELECT IFNULL(SUM(B.QTY),0) AS QTY,B.KLP,B.KODE,B.TRACKING,B.SATUAN FROM TGantiReturA A INNER JOIN TGantiReturB B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL += "WHERE A.PELANGGAN='" & txtPelanggan.Text.Replace("\", "\\").Replace("'", "''") & "' " & vbCrLf
        sSQL += "GROUP BY B.KLP,B.KODE,B.TRACKING,B.SATUAN " & vbCrLf
        ' The <=> operator is MySQL's null-safe equality, so a row whose TRACKING or SATUAN is
        ' NULL on both sides still matches; with plain = T2 would come back NULL and SISA would
        ' show the full returned quantity.
        sSQL += ") T2 ON T1.KLP=T2.KLP AND T1.KODE=T2.KODE AND T1.TRACKING<=>T2.TRACKING AND T1.SATUAN<=>T2.SATUAN" & vbCrLf

        ' Example: 5 returned and 5 replaced gives 0, so the row is hidden; an item never replaced
        ' has no T2 row, IFNULL gives 0 and SISA is 5.
        sSQL += "WHERE (T1.QTY-IFNULL(T2.QTY,0))>0 " & vbCrLf

        ' The captions follow the SELECT's columns, so sValues(0) is NAMA, (2) TRACKING, (6) KODE,
        ' (7) KLP and (8) SATUAN; KODE and the columns after it are hidden with width 0, and the
        ' Toko column shows only when bAdaToko is set.
        If ShowPrompt("PromptBRG Barang", sSQL, "MBARANG", _
                   New String() {"Nama Barang", "P/N", " ", "Persediaan", "Harga Retur", "Min. Jual", "Kode", " ", " ", " ", "Toko"}, _
                   False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0, 0, 60}, _
                   New Boolean() {True, False, False, True, True, True, False, False, False, False, IIf(bAdaToko = True, True, False)}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            ' bPromptGrid is held True across every cell write, AddNewRow and UpdateCurrentRow,
            ' and is set back to False only after the row is filled.
            bPromptGrid = True
            ' HARGA takes the price from GetHargaJualTerakhir for this KLP and KODE, not the
            ' averaged return price shown in the prompt.
            Dim dHargaBeli As Double = GetHargaJualTerakhir(sValues(7), sValues(6))
            Dim dTotalPoin As Double = 0
            If bAdaPoin = True Then
                dTotalPoin = GetFieldValue("MBARANG", "KLP='" & sValues(7).Replace("\", "\\").Replace("'", "''") & "' AND KODE='" & sValues(6).Replace("\", "\\").Replace("'", "''") & "'", "POIN", "")
            End If
            ' On the new-item row AddNewRow first makes a real row, the cells are written and
            ' UpdateCurrentRow commits it; on any other row the focused row is overwritten in
            ' place without a commit.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), dHargaBeli)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                ' A picked line starts at QTY 1 with discounts and total at 0.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
                ' GD is the logged-in user's warehouse in MLOGIN when that is not empty, else
                ' MSYSTEM.GD3; IIf evaluates all three arguments, so MLOGIN is read twice and
                ' MSYSTEM once on every pick.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & sUserName.Replace("\", "\\").Replace("'", "''") & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & sUserName.Replace("\", "\\").Replace("'", "''") & "'", "GD", "").ToString(), GetFieldValue("MSYSTEM", "", "GD3", "").ToString()))
                ' INPOS is looked up by KLP and KODE joined with a dot, e.g. KLP "A" and KODE
                ' "001" give "A.001".
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("POIN"), "0")
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), dHargaBeli)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("DISC"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NILAI_DISC"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), IIf(GetFieldValue("MLOGIN", "UID='" & sUserName.Replace("\", "\\").Replace("'", "''") & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & sUserName.Replace("\", "\\").Replace("'", "''") & "'", "GD", "").ToString(), GetFieldValue("MSYSTEM", "", "GD3", "").ToString()))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("POIN"), "0")
            End If
            ' Focus goes back to the NAMA column so the user can carry on from the picked item.
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False
        End If
    End Sub
    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    ''' <summary>
    ''' F1 in the name lookup opens the same prompt as its button.
    ''' </summary>
    Private Sub reLookNama_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then
            PromptBRG()
        End If
    End Sub
    Private Sub repLookGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs)
        PromptGD()
    End Sub
    Private Sub repLookGD_KeyDown(sender As Object, e As KeyEventArgs)
        ' F2 opens the warehouse prompt, as the button click does.
        If e.KeyCode = Keys.F2 Then
            PromptGD()
        End If
    End Sub
    Private Sub PromptGD()
        ' sValues(0) is the chosen warehouse's KODE, and it is the only value written; on the
        ' new-item row this adds a line with only GD set.
        If ShowPrompt("Prompt Gudang", "SELECT KODE,NAMA,AL1,AL2,TELP FROM MGUDANG", "MGUDANG", _
                New String() {"Kode", "Nama", "Alamat", "Alamat2", "Telpon"}, False, New String() {}, New Integer() {50, 100, 100, 100, 75}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = True Then
                bPromptGrid = True
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), sValues(0))
                bPromptGrid = True
                GridView1.UpdateCurrentRow()
            Else
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), sValues(0))
            End If
            GridView1.FocusedColumn = GridView1.Columns("GD")
            bPromptGrid = False
        End If
    End Sub
    Private Sub txtTerm_EditValueChanged(sender As Object, e As EventArgs) Handles txtTerm.EditValueChanged
        ' The term counts whole days from dtTgl, e.g. a term of 30 sets the due date 30 days after
        ' the document date.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' bPrint False makes the report preview on screen; the choice is only read when a form
        ' button on panelSN runs the report.
        bPrint = False
        Me.panelMedia.Visible = False
        Me.panelSN.Visible = True
        Me.SimpleButton5.Focus()
    End Sub

    ''' <summary>
    ''' Shows the serials of the item line sRecnumBarang in the lower grid.
    ''' </summary>
    Sub RefreshGridSN(ByVal sRecnumBarang As String)
        ' dt2Trading is replaced on each call with the serial rows of that line, in RECNUM order,
        ' and the line key goes in as parameter @p0.
        dt2Trading = GetDataSetParam("T", "SELECT * FROM TGANTIRETURC WHERE RECNUM_BARANG=@p0 ORDER BY RECNUM", sRecnumBarang).Tables(0)
        GridControl1.DataSource = dt2Trading
    End Sub

    ''' <summary>
    ''' Opens serial entry for the focused saved line of a serial-tracked item (TRACKING 1) while the
    ''' document can be saved; other lines only get the focus back.
    ''' </summary>
    Private Sub frmSN()
        ' The guard also keeps these dialogs away from the new-item row, which has no RECNUM yet.
        If bDariFormKey OrElse Not cmdSimpan.Enabled OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        iLastRow = GridView1.FocusedRowHandle
        ' The sn fields are filled from the focused line before the TRACKING check, so they are
        ' set even when no dialog opens.
        snNota = txtFaktur.Text
        snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
        bDariForm = False
        ' TRACKING is compared as text, so only a cell whose text is exactly "1" opens serial
        ' entry.
        If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
            bCtrl_F4 = False
            frmNewSN.Refresh()
            frmNewSN.sRecnuMBARANG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            frmNewSN.Text = "Serial Number - Ganti Retur"
            frmNewSN.sn_Form = frmNewSN.sForm.TGANTIRETURC
            frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            frmNewSN.txtNoFaktur.Text = txtFaktur.Text
            frmNewSN.ShowDialog()
            frmNewSN = Nothing
        End If
        GridView1.Focus()
    End Sub

    ''' <summary>
    ''' Hands the focused saved line to frmEditTransaksi as a TGANTIRETURB line while the document
    ''' can be saved.
    ''' </summary>
    Private Sub frmEdit()
        If bDariFormKey OrElse Not cmdSimpan.Enabled OrElse GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        iLastRow = GridView1.FocusedRowHandle
        ' Every value is passed as text, and RECNUM tells the dialog which saved TGANTIRETURB row
        ' it edits.
        frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TGANTIRETURB
        With frmEditTransaksi.sEdit
            .FAKTUR = txtFaktur.Text
            .KLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            .KODE = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            .PERINCIAN = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            .GUDANG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            .QTY = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY").ToString
            .HARGA = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA").ToString
            .DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "DISC").ToString
            .NILAI_DISC = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NILAI_DISC").ToString
            .TOTAL = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL").ToString
            .RECNUM = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        End With
        bDariForm = False
        frmEditTransaksi.ShowDialog()
        GridView1.Focus()
    End Sub

    ''' <summary>
    ''' Sets QTY of every serial-tracked line (TRACKING 1) to its number of serials in TGANTIRETURC
    ''' and works out its discount and total again as a save does, then the document total.
    ''' </summary>
    Private Sub CekQtyT1()
        ' With no document number there are no saved lines to count.
        If txtFaktur.Text = "" Then Exit Sub
        ' MySQL applies single-table SET assignments from left to right, so NILAI_DISC uses the
        ' new QTY and TOTAL the new NILAI_DISC; e.g. 3 serials, discounts 2000, NULL and 0, HARGA
        ' 50000 give QTY 3, NILAI_DISC 6000 and TOTAL 144000.
        ExecuteSQLParam("UPDATE TGANTIRETURB B SET B.QTY=(SELECT COUNT(C.SN) FROM TGANTIRETURC C WHERE C.RECNUM_BARANG=B.RECNUM)," &
                           "B.NILAI_DISC=(IFNULL(B.NILAI_DISC1,0)+IFNULL(B.NILAI_DISC2,0)+IFNULL(B.NILAI_DISC3,0))*B.QTY,B.TOTAL=(B.HARGA*B.QTY)-B.NILAI_DISC " &
                           "WHERE B.NO_FAKTUR=@p0 AND B.TRACKING=1", txtFaktur.Text)
        ' The lines are reloaded so the grid shows the counted quantities before HitungTotal works
        ' out the header again.
        RefreshGrid(txtFaktur.Text)
        HitungTotal()
    End Sub

    ''' <summary>
    ''' When MSYSTEM.HPP_BIAYA is "0", spreads the document's discount, freight, tax and other costs
    ''' over its units: each line gets QTY times the cost per unit in HDISC, HONGKOS, HPPN and HLAIN2.
    ''' </summary>
    Private Sub HitungHPP()
        Try
            ' Any other value, including an empty one when the field is missing, leaves the H
            ' columns unchanged.
            If GetFieldValue("MSYSTEM", "", "HPP_BIAYA", "").ToString <> "0" Then Exit Sub
            ' The units are summed over every line of the document, serial-tracked or not.
            Dim dQty As Double = CDbl(GetDataSetParam("T", "SELECT IFNULL(SUM(QTY),0) FROM TGANTIRETURB WHERE NO_FAKTUR=@p0", txtFaktur.Text).Tables(0).Rows(0)(0))
            ' With no units there is nothing to spread, and the division below would be by zero.
            If dQty = 0 Then Exit Sub
            ' Each charge is clamped at 0 and split per unit, then multiplied by the line's QTY;
            ' e.g. a discount of 10000 over 4 units is 2500 a unit, so a line of QTY 3 gets HDISC
            ' 7500.
            ExecuteSQLParam("UPDATE TGANTIRETURB SET HDISC=QTY*@p1,HONGKOS=QTY*@p2,HPPN=QTY*@p3,HLAIN2=QTY*@p4 WHERE NO_FAKTUR=@p0", txtFaktur.Text,
                               Math.Max(0, txtDisc.Value) / dQty, Math.Max(0, txtOngkos.Value) / dQty, Math.Max(0, txtPpn.Value) / dQty, Math.Max(0, txtLain2.Value) / dQty)
        Catch ex As Exception
            ' Errors are shown in a message box and not rethrown, so the caller carries on.
            MsgBox("Error di procedure : HitungHPP" & vbCrLf & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The line buttons of the grid and beside it: Del, Disc (the line's edit dialog) and SN; Ctrl+Enter
    ''' on a line's button does what its click does.
    ''' </summary>
    Private Sub repDelete_ButtonClick(sender As Object, e As EventArgs) Handles repDelete.ButtonClick, SimpleButton10.Click
        ' iLastRow notes the focused line before DeleteGrid runs, as the click and Ctrl+Enter both
        ' come through here.
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub

    Private Sub repEdit_ButtonClick(sender As Object, e As EventArgs) Handles repEdit.ButtonClick, SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub repSN_ButtonClick(sender As Object, e As EventArgs) Handles repSN.ButtonClick, SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub repLine_KeyDown(sender As Object, e As KeyEventArgs) Handles repDelete.KeyDown, repEdit.KeyDown, repSN.KeyDown
        ' Keys other than Ctrl+Enter are left to the button editor as usual.
        If Not (e.Control AndAlso e.KeyCode = Keys.Enter) Then Exit Sub
        If sender Is repDelete Then
            ' Delete goes through its click handler so iLastRow is set as on a click; edit and SN
            ' call their dialogs directly.
            repDelete_ButtonClick(sender, e)
        ElseIf sender Is repEdit Then
            frmEdit()
        Else
            frmSN()
        End If
    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' The item is picked from the prompt only; typed characters are dropped.
        e.Handled = True
    End Sub

    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        ' A click on any cell records its row in iLastRow.
        iLastRow = GridView1.FocusedRowHandle
    End Sub

    ''' <summary>The serials of the focused saved line show in the lower grid.</summary>
    Private Sub GridView1_GotFocus(sender As Object, e As EventArgs) Handles GridView1.GotFocus
        ' Handles below 0, such as the new-item row's, have no saved RECNUM, so the serial grid
        ' keeps what it showed.
        If GridView1.FocusedRowHandle >= 0 Then RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
    End Sub

    ''' <summary>A serial-tracked saved line takes its quantity and warehouse from its serials, so neither cell opens an editor.</summary>
    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' The new-item row can always be edited, whatever its TRACKING.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" OrElse GridView1.FocusedColumn.FieldName = "GD" Then
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then e.Cancel = True
        End If
    End Sub

    Private Sub GridView1_ShownEditor(sender As Object, e As EventArgs) Handles GridView1.ShownEditor
        ' A lookup editor drops its list open as soon as it is shown, saving the user a click.
        If TypeOf GridView1.ActiveEditor Is DevExpress.XtraEditors.LookUpEdit Then CType(GridView1.ActiveEditor, DevExpress.XtraEditors.LookUpEdit).ShowPopup()
    End Sub

    ''' <summary>Lines and serials are numbered from 1; the new-item row shows the next number.</summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText, GridView2.CustomColumnDisplayText
        ' Only the numbering columns ROW_NO and ROW_NO2 get custom text; all other cells keep the
        ' grid's text.
        If e.Column.Name <> "ROW_NO" AndAlso e.Column.Name <> "ROW_NO2" Then Exit Sub
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
        ' ListSourceRowIndex is the position in the data source, so the first loaded row shows
        ' "1." even after the view is sorted; a negative index, as on the new-item row, falls back
        ' to RowCount.
        e.DisplayText = If(e.ListSourceRowIndex >= 0, e.ListSourceRowIndex + 1, view.RowCount).ToString & "."
    End Sub

    ''' <summary>F3's search box: its text filters the lines by name; Escape or the close picture ends it.</summary>
    Private Sub txtSearch_EditValueChanged(sender As Object, e As EventArgs) Handles txtSearch.EditValueChanged
        ' Each change of the text reloads the lines from the database with the search text as
        ' filter.
        RefreshGrid(txtFaktur.Text, txtSearch.Text)
    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter leaves the filter on and moves to the grid.
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            PictureEdit1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Closing the search clears its text and reloads every line without a filter.
    ''' </summary>
    Private Sub PictureEdit1_Click(sender As Object, e As EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text)
    End Sub

    Private Sub PictureEdit2_Click(sender As Object, e As EventArgs) Handles PictureEdit2.Click
        ' The clear picture drops the filter but keeps the search box open with the cursor in it.
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text)
        txtSearch.Focus()
    End Sub

    ''' <summary>The walk-in customer's panel: Enter moves down its fields, OK closes it.</summary>
    Private Sub cmdOkUmum_Click(sender As Object, e As EventArgs) Handles cmdOkUmum.Click
        ' After the walk-in details the cursor moves on to the salesman.
        panelPelangganUmum.Visible = False
        txtSalesman.Focus()
    End Sub

    Private Sub txtNamaUmum_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNamaUmum.KeyDown, txtAL1Umum.KeyDown, txtAL2Umum.KeyDown, txtTelpUmum.KeyDown
        ' Enter walks name, first address line, second address line, phone, then presses OK.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        If sender Is txtNamaUmum Then
            txtAL1Umum.Focus()
        ElseIf sender Is txtAL1Umum Then
            txtAL2Umum.Focus()
        ElseIf sender Is txtAL2Umum Then
            txtTelpUmum.Focus()
        Else
            cmdOkUmum.PerformClick()
        End If
    End Sub

    ''' <summary>Under the walk-in code the customer's name opens the walk-in panel for the rest of the address.</summary>
    Private Sub txtNamaPelanggan_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNamaPelanggan.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' The customer code is compared with MSYSTEM.KODE_UMUM ignoring case.
        If txtPelanggan.Text.ToUpper = GetFieldValue("MSYSTEM", "", "KODE_UMUM", "").ToString.ToUpper Then
            panelPelangganUmum.Visible = True
            txtNamaUmum.Focus()
        Else
            txtSalesman.Focus()
        End If
    End Sub

    Private Sub txtNamaPelanggan_EditValueChanged(sender As Object, e As EventArgs) Handles txtNamaPelanggan.EditValueChanged
        ' Only typing by the user copies the name into the walk-in panel; a value set while the
        ' field is not focused, as when a document is loaded, is not copied.
        If txtNamaPelanggan.Focused Then txtNamaUmum.Text = txtNamaPelanggan.Text
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The SELECT lists NAMA first, so sValues(1) is the branch KODE.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As Object, e As EventArgs) Handles txtToko.EditValueChanged
        ' Each change of branch runs SetLookUpGD, then shows the branch name from MCABANG, or ""
        ' for an unknown code.
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The discount as an amount and as a percent of the lines' total follow each other as the user
    ''' types either; the PPN is its percent of the lines' total less the discount plus the freight.
    ''' Leaving a charge saves the header with the new netto (HitungTotal).
    ''' </summary>
    Private Function TotalBarang() As Double
        ' The lines' total is read from TGANTIRETURB, so it counts only line totals already
        ' written to the table.
        Return CDbl(GetDataSetParam("T", "SELECT IFNULL(SUM(TOTAL),0) FROM TGANTIRETURB WHERE NO_FAKTUR=@p0", txtFaktur.Text).Tables(0).Rows(0)(0))
    End Function

    Private Sub txtDiscPersen_EditValueChanged(sender As Object, e As EventArgs) Handles txtDiscPersen.EditValueChanged
        ' The Focused checks stop the two handlers feeding each other, since setting txtDisc here
        ' does not make txtDisc_EditValueChanged work out the percent again; e.g. 5% of 200000
        ' sets the discount to 10000.
        If txtDiscPersen.Focused Then txtDisc.Value = CDec(TotalBarang() * txtDiscPersen.Value / 100)
    End Sub

    Private Sub txtDisc_EditValueChanged(sender As Object, e As EventArgs) Handles txtDisc.EditValueChanged
        Dim dTotal As Double = TotalBarang()
        ' With a lines' total of 0 the percent is left alone to avoid dividing by zero; e.g. 10000
        ' of 200000 sets 5.
        If txtDisc.Focused AndAlso dTotal <> 0 Then txtDiscPersen.Value = CDec(txtDisc.Value / dTotal * 100)
    End Sub

    Private Sub txtPpnPersen_LostFocus(sender As Object, e As EventArgs) Handles txtPpnPersen.LostFocus
        txtPpn.Value = CDec((TotalBarang() - txtDisc.Value + txtOngkos.Value) * txtPpnPersen.Value / 100)
        HitungTotal()
    End Sub

    Private Sub txtDisc_LostFocus(sender As Object, e As EventArgs) Handles txtDisc.LostFocus, txtOngkos.LostFocus, txtPpn.LostFocus, txtLain2.LostFocus
        HitungTotal()
    End Sub

    ''' <summary>The due date is the date plus the term in days, as the term's own handler sets it.</summary>
    Private Sub dtTgl_EditValueChanged(sender As Object, e As EventArgs) Handles dtTgl.EditValueChanged, dtTgl2.EditValueChanged
        ' A change of dtTgl2 also works out the due date from dtTgl, not from dtTgl2.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click, cmdPrev.Click
        ' "" means no document further in that direction: the one shown stays.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TGANTIRETURA, txtFaktur.Text, sender Is cmdNext)
        If sFaktur = "" Then Exit Sub
        ' bDariNavigasi is True only while RefreshData loads the document reached by Next or Prev.
        bDariNavigasi = True
        RefreshData(sFaktur)
        bDariNavigasi = False
    End Sub

    ''' <summary>
    ''' Printing: cmdCetak shows the print types (Faktur, Surat Jalan, Tanda Terima, Struct), then the
    ''' media (Layar previews, Printer prints), then the forms (Standard with the serials of each
    ''' line, Listing with them numbered, Blank without). The replacement prints on its one layout,
    ''' FGantiReturStruct, as a receipt when Struct was chosen.
    ''' </summary>
    Private Sub SimpleButton9_Click(sender As Object, e As EventArgs) Handles SimpleButton9.Click, SimpleButton8.Click, SimpleButton13.Click, SimpleButton6.Click
        ' Only SimpleButton6 sets bStruct; the other three types print the same report with
        ' bStruct False.
        bStruct = sender Is SimpleButton6
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' bPrint True sends the report to the printer instead of the preview.
        bPrint = True
        panelMedia.Visible = False
        panelSN.Visible = True
        SimpleButton5.Focus()
    End Sub

    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click, SimpleButton4.Click, SimpleButton3.Click
        PanelCetak.Visible = False
        PanelTipeCetak.Visible = True
        panelMedia.Visible = False
        panelSN.Visible = False
        cmdCetak.Focus()
        ' SimpleButton4 passes "Y" and the other two form buttons "N" to sp_createSNGANTI before
        ' the report runs; SimpleButton3 is also the one passing False to the argument after
        ' bPrint.
        ExecuteSQLParam("CALL sp_createSNGANTI(@p0,@p1)", txtFaktur.Text, If(sender Is SimpleButton4, "Y", "N"))
        ' sUser is the header's USER_NAME; the report shows the first three letters of it and of
        ' the current user in capitals, e.g. "admin" and "kasir1" give "ADM/KAS".
        Dim sUser As String = GetFieldValue("TGANTIRETURA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString
        ' The report filter doubles single quotes in the document number, and paper type index 0
        ' picks the half continuous form, any other index the full one.
        ShowReportRibbon(Application.StartupPath & "\Report\FGantiReturStruct.repx", "[NO_FAKTUR] = '" & txtFaktur.Text.Replace("'", "''") & "'",
                         {"SALESMAN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sKasir", "sUser"},
                         {": " & txtNamaSalesman.Text, AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax,
                          ": " & sUserName, Strings.Left(sUser, 3).ToUpper & "/" & Strings.Left(sUserName, 3).ToUpper},
                         "Print Faktur Ganti Retur", bPrint, sender IsNot SimpleButton3, "", "", Nothing, Nothing, eJTrans.GantiRetur, txtFaktur.Text, bStruct, GridView1.RowCount,
                         IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' bPrint is reset after each run so the next print starts from a preview, and the document
        ' is reloaded.
        bPrint = False
        RefreshData(txtFaktur.Text)
    End Sub
End Class
