' Handles the sales invoice form's per-line buttons, grid behaviour, name search, walk-in customer
' panel, header charges, cost spreading and printing. HitungHPP spreads the header charges over
' the invoice's TJUALB rows by quantity. It also sets HPP on TRACKING='4' lines from MPECAHAN. The
' discount and PPN handlers work from TotalBarang, the database sum of the lines, and call
' HitungTotal when a charge field loses focus. Printing is a chain of panels: the type panel sets
' eTipeCetak, the media panel sets bPrint, and the serial panel picks the form before Cetak runs.
' Each step depends on the state the one before it left. SQL text is built with values passed
' through SqlText.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModuleProject

Partial Public Class frmPenjualan2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The print type chosen on the first print panel. Cetak maps SuratJalan, TandaTerima and both
    ''' Struct kinds to their own report files, and any other value, Faktur included, to
    ''' FPenjualan.repx.
    ''' </summary>
    Private Enum tipeCetak
        Faktur = 0
        SuratJalan = 1
        Struct = 2
        TandaTerima = 3
        StructPOS = 4
    End Enum
    ''' <summary>
    ''' Writes per-line cost shares into the TJUALB rows of the invoice in txtFaktur. Nothing is
    ''' updated when the invoice has no lines or its lines total zero.
    ''' </summary>
    Private Sub HitungHPP()
        Try
            Dim dsJ As DataSet = New DataSet
            Dim dblTotBarang As Double = 0.0
            ' IFNULL makes an invoice with no lines return one row holding 0 rather than NULL.
            dsJ = BELREVEX.CELLULAR.GetDataSet("TJUALB", "SELECT IFNULL(SUM(TOTAL),0) AS TOTAL FROM TJUALB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
            If dsJ.Tables("TJUALB").Rows.Count > 0 Then
                dblTotBarang = dsJ.Tables("TJUALB").Rows(0).Item("TOTAL")
            Else
                Exit Sub
            End If
            ' Exiting on a zero total skips both the charge spread and the per-line HPP step
            ' below.
            If dblTotBarang = 0 Then
                Exit Sub
            End If
            ' The per-unit spread runs only when MSYSTEM's HPP_BIAYA reads "0".
            If BELREVEX.CELLULAR.GetFieldValue("MSYSTEM", "", "HPP_BIAYA", "").ToString = "0" Then
                'HPP PERBARANG
                'UPDATE HPP termasuk biaya (HDISC, HPPN, HLAIN2)
                'jika system hitung HPP masih perbarang maka ONGKOS biar dipakai utk biaya expedisi (dikirim via JNE)
                Dim dblTotQTY As Double = 0
                BELREVEX.CELLULAR.sSQL = "SELECT IFNULL(SUM(QTY),0) AS QTY FROM TJUALB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                Dim dsH As New DataSet
                dsH = BELREVEX.CELLULAR.GetDataSet("TJUALB", BELREVEX.CELLULAR.sSQL)
                If dsH.Tables("TJUALB").Rows.Count > 0 Then dblTotQTY = dsH.Tables("TJUALB").Rows(0).Item("QTY")
                Dim dble1 As Double, dble2 As Double, dble3 As Double, dble4 As Double
                ' Each header charge is divided by the invoice's total quantity to give a per-unit
                ' share; a charge that is not positive gives 0. Example: a discount of 10000 over
                ' a total QTY of 4 is 2500 per unit, so a line with QTY 3 gets HDISC 7500.
                dble1 = IIf(txtDisc.Value > 0, txtDisc.Value / dblTotQTY, 0)
                dble2 = IIf(txtOngkos.Value > 0, txtOngkos.Value / dblTotQTY, 0)
                dble3 = IIf(txtPpn.Value > 0, txtPpn.Value / dblTotQTY, 0)
                dble4 = IIf(txtLain2.Value > 0, txtLain2.Value / dblTotQTY, 0)
                ' The invariant culture keeps the decimal point as "." in the SQL text whatever
                ' the Windows number format is.
                BELREVEX.CELLULAR.sSQL = "UPDATE TJUALB SET HDISC=QTY * " & dble1.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HONGKOS=QTY * " & dble2.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HPPN=QTY * " & dble3.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",HLAIN2=QTY * " & dble4.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'"
                BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
            End If
            'HPP PERBARANG

            'Khusus HPP ELEKTRIK
            BELREVEX.CELLULAR.sSQL = "SELECT KLP,KODE,NAMA,RECNUM FROM TJUALB WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' AND TRACKING='4'"
            ' Lines with TRACKING='4' take their HPP from MPECAHAN, matched on the line's NAMA.
            ' Each line is updated by its own RECNUM.
            Dim dsL As New DataSet
            dsL = BELREVEX.CELLULAR.GetDataSet("ELEKTRIK", BELREVEX.CELLULAR.sSQL)
            If dsL.Tables("ELEKTRIK").Rows.Count > 0 Then
                For i As Integer = 0 To dsL.Tables("ELEKTRIK").Rows.Count - 1
                    Dim dHPP As Double = BELREVEX.CELLULAR.GetFieldValue("MPECAHAN", "NAMA='" & SqlText(dsL.Tables("ELEKTRIK").Rows(i).Item("NAMA").ToString) & "'", "HPP", "")
                    BELREVEX.CELLULAR.sSQL = "UPDATE TJUALB SET HPP=" & dHPP.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlText(dsL.Tables("ELEKTRIK").Rows(i).Item("RECNUM").ToString) & "'"
                    BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)
                Next
            End If
        Catch ex As Exception
            ' The error is only reported, so any updates that ran before the failure stay in
            ' place.
            MsgBox("Error di procedure : HitungHPP" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub dtTgl_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtTgl.EditValueChanged
    End Sub

    Private Sub SimpleButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton13.Click
        frmDetil3()
    End Sub

    ''' <summary>
    ''' Scanning is refused for a customer listed in MBLACKLIST with JFORM='1', when bDariFormKey is
    ''' set, or while cmdSimpan is disabled. JFormBarcode tells the scan form which transaction it
    ''' feeds; the form opens modeless, owned by this one.
    ''' </summary>
    Private Sub SimpleButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton14.Click
        If bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & SqlText(txtPelanggan.Text) & "'") Then
            MsgBox(txtNamaPelanggan.Text & " tidak dapat order penjualan karena terdaftar di blacklist Pelanggan", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If
        If bDariFormKey Then
            Exit Sub
        End If
        If Not cmdSimpan.Enabled Then Exit Sub
        JFormBarcode = eJTrans.FakturPenjualan
        frmScanBarcode.Show(Me)
    End Sub

    ''' <summary>
    ''' Negative handles have no data row to read. Focusing the row whose handle equals RowCount - 1
    ''' also leaves txtRecnum as it was.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        If GridView1.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        If GridView1.RowCount - 1 = GridView1.FocusedRowHandle Then
            Exit Sub
        End If
        txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
    End Sub

    ''' <summary>
    ''' Tanda Terima goes through the same media and serial panels as the other types.
    ''' </summary>
    Private Sub SimpleButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton15.Click
        eTipeCetak = tipeCetak.TandaTerima
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()

    End Sub

    ''' <summary>
    ''' Opens the serial editor for the whole invoice. This needs a customer not on the blacklist,
    ''' an invoice already saved in TJUALA, an enabled cmdSimpan and at least one grid row.
    ''' </summary>
    Private Sub SimpleButton16_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton16.Click
        If bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & SqlText(txtPelanggan.Text) & "'") Then
            MsgBox(txtNamaPelanggan.Text & " tidak dapat order penjualan karena terdaftar di blacklist Pelanggan", MsgBoxStyle.Information)
            txtPelanggan.Focus()
            Exit Sub
        End If
        If bValidFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'") = False Then Exit Sub
        If Not cmdSimpan.Enabled Then Exit Sub
        If GridView1.RowCount > 0 Then
            ' Clearing IMEITEMP first stops repeated opens from stacking copies of the same
            ' serials. The dialog then works on this fresh copy of TJUALC.
            BELREVEX.CELLULAR.ExecuteSQL("DELETE FROM IMEITEMP WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'")
            BELREVEX.CELLULAR.sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD) " & vbCrLf
            BELREVEX.CELLULAR.sSQL += "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,'' AS GD FROM TJUALC WHERE NO_FAKTUR='" & SqlText(txtFaktur.Text) & "' ORDER BY RECNUM "
            BELREVEX.CELLULAR.ExecuteSQL(BELREVEX.CELLULAR.sSQL)

            ' Blank snKLP, snKode and snGD, with bCtrl_F4 set, open the serial form for every line
            ' rather than one item.
            bCtrl_F4 = True
            snNota = txtFaktur.Text
            snKLP = ""
            snKode = ""
            snGD = ""
            frmNewSN.Refresh()
            frmNewSN.Text = "Serial Number - Penjualan"
            frmNewSN.sn_Form = frmNewSN.sForm.TJUALC
            frmNewSN.txtNamaBarang.Text = "[Shift + F4]"
            frmNewSN.txtNoFaktur.Text = txtFaktur.Text
            frmNewSN.ShowDialog()
            ' Setting the default instance to Nothing makes the next use of frmNewSN create a new
            ' form.
            frmNewSN = Nothing
        End If

    End Sub

    Private Sub SimpleButton17_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton17.Click
        eTipeCetak = tipeCetak.StructPOS
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub GridView1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles GridView1.GotFocus

    End Sub

    ''' <summary>
    ''' Nothing becomes "". Backslashes are doubled and single quotes are doubled, so O'Neil\A
    ''' becomes O''Neil\\A inside a quoted SQL literal.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' The line buttons of the grid and beside it: Del, Disc (the line's edit dialog) and SN.
    ''' </summary>
    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' iLastRow is recorded before DeleteGrid runs. The SimpleButton10 path below calls
        ' DeleteGrid with iLastRow as it was last set.
        iLastRow = GridView1.FocusedRowHandle
        DeleteGrid()
    End Sub

    Private Sub SimpleButton10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub repEdit_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles repEdit.ButtonClick, SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub repSN_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles repSN.ButtonClick, SimpleButton12.Click
        frmSN()
    End Sub

    ''' <summary>Ctrl+Enter on a line's button does what its click does; a plain Enter moves on.</summary>
    Private Sub repEdit_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles repEdit.KeyDown
        ' A plain Enter is not acted on here.
        If e.Control And e.KeyCode = Keys.Enter Then frmEdit()
    End Sub

    Private Sub repSN_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles repSN.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then frmSN()
    End Sub

    Private Sub repDelete_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles repDelete.KeyDown
        If e.Control And e.KeyCode = Keys.Enter Then
            iLastRow = GridView1.FocusedRowHandle
            DeleteGrid()
        End If
    End Sub

    Private Sub reLookNama_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles reLookNama.KeyPress
        ' The item is picked from the prompt only; typed characters are dropped.
        e.Handled = True
    End Sub

    ''' <summary>
    ''' The new-item row has no RECNUM yet, so txtRecnum is left alone for it.
    ''' </summary>
    Private Sub GridView1_RowCellClick(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        iLastRow = GridView1.FocusedRowHandle
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then txtRecnum.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
    End Sub

    ''' <summary>
    ''' A serial-tracked line takes its quantity from its serials and its warehouse from theirs, so
    ''' neither cell opens an editor on a saved line.
    ''' </summary>
    Private Sub GridView1_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' The new-item row stays editable in every column, because its TRACKING is not yet known.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        If GridView1.FocusedColumn.FieldName = "QTY" OrElse GridView1.FocusedColumn.FieldName = "GD" Then
            ' Only TRACKING "1" locks the cells; other tracking values keep QTY and GD editable.
            If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then e.Cancel = True
        End If
    End Sub

    Private Sub GridView1_ShownEditor(ByVal sender As Object, ByVal e As EventArgs) Handles GridView1.ShownEditor
        ' A lookup editor opens its list at once.
        If TypeOf GridView1.ActiveEditor Is LookUpEdit Then CType(GridView1.ActiveEditor, LookUpEdit).ShowPopup()
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        ' Lines are numbered from 1; the new-item row shows the next number.
        If e.Column.Name = "ROW_NO" Then e.DisplayText = If(e.ListSourceRowIndex >= 0, e.ListSourceRowIndex + 1, GridView1.RowCount).ToString & "."
    End Sub

    ''' <summary>F3's search box: its text filters the lines by name; Escape or the close picture ends it.</summary>
    Private Sub txtSearch_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSearch.EditValueChanged
        ' Every keystroke reloads the lines through RefreshGrid with an extra clause. The % on
        ' both sides matches the text anywhere in NAMA.
        RefreshGrid(txtFaktur.Text, "AND NAMA LIKE '%" & SqlText(txtSearch.Text) & "%'")
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape reuses the close picture's handler, so both end the search the same way.
            PictureEdit1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Hides the search panel and reloads the lines without a filter.
    ''' </summary>
    Private Sub PictureEdit1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
    End Sub

    ''' <summary>
    ''' Clears the filter but keeps the panel open, with the cursor back in the box.
    ''' </summary>
    Private Sub PictureEdit2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtFaktur.Text, "")
        txtSearch.Focus()
    End Sub

    ''' <summary>The walk-in customer's panel: Enter moves down its fields, OK closes it.</summary>
    Private Sub cmdOkUmum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOkUmum.Click
        panelPelangganUmum.Visible = False
        txtSalesman.Focus()
    End Sub

    ''' <summary>
    ''' Enter walks the fields in order: name, AL1, AL2, phone. Enter on the phone field presses OK.
    ''' </summary>
    Private Sub txtNamaUmum_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtNamaUmum.KeyDown, txtAL1Umum.KeyDown, txtAL2Umum.KeyDown, txtTelpUmum.KeyDown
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

    Private Sub txtNamaPelanggan_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtNamaPelanggan.KeyDown
        If e.KeyCode = Keys.Enter Then txtSalesman.Focus()
    End Sub

    Private Sub SimpleButton7_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton7.Click
        GroupControl2.Visible = False
    End Sub

    ''' <summary>The due date is the invoice date plus the term in days.</summary>
    Private Sub txtTerm_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtTerm.EditValueChanged, dtTgl2.EditValueChanged
        ' Example: a term of 30 puts the due date 30 days after dtTgl; a term of 0 makes it equal
        ' to dtTgl.
        dtJTGL.DateTime = dtTgl.DateTime.AddDays(txtTerm.Value)
    End Sub

    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' The prompt lists NAMA, KODE, AL1, and sValues(1) is taken as the code.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtToko.EditValueChanged
        ' The warehouse lookup is rebuilt for the new branch before the branch name is shown. An
        ' unknown code shows an empty name.
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    ''' <summary>
    ''' The invoice discount as an amount and as a percent of the lines' total follow each other as
    ''' the user types either; the PPN is its percent of the lines' total less the discount plus the
    ''' freight. Leaving a charge saves the header with the new netto (HitungTotal).
    ''' </summary>
    Private Function TotalBarang() As Double
        ' Sums the saved TJUALB rows, not the grid, so lines not yet written are not counted. An
        ' invoice without lines gives 0.
        Return CDbl(GetFieldValue("TJUALB", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "IFNULL(SUM(TOTAL),0)", ""))
    End Function

    Private Sub txtDiscPersen_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDiscPersen.EditValueChanged
        ' The Focused guard means only the field the user is typing in drives the other one, so
        ' the two handlers do not feed each other. Example: lines totalling 200000 at 5% set the
        ' discount to 10000.
        If txtDiscPersen.Focused Then txtDisc.Value = CDec(TotalBarang() * txtDiscPersen.Value / 100)
    End Sub

    Private Sub txtDisc_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDisc.EditValueChanged
        Dim dTotal As Double = TotalBarang()
        ' With a zero total the percent is left unchanged rather than divided. Example: 10000 off
        ' 200000 gives 5%.
        If txtDisc.Focused AndAlso dTotal <> 0 Then txtDiscPersen.Value = CDec(txtDisc.Value / dTotal * 100)
    End Sub

    Private Sub txtPpnPersen_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtPpnPersen.LostFocus
        txtPpn.Value = CDec((TotalBarang() - txtDisc.Value + txtOngkos.Value) * txtPpnPersen.Value / 100)
        HitungTotal()
    End Sub

    ''' <summary>
    ''' Leaving any charge field saves the header again through HitungTotal.
    ''' </summary>
    Private Sub txtDisc_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtDisc.LostFocus, txtOngkos.LostFocus, txtPpn.LostFocus, txtLain2.LostFocus
        HitungTotal()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click, cmdPrev.Click
        ' "" means no invoice further in that direction: the one shown stays.
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TJUALA, txtFaktur.Text, sender Is cmdNext)
        If sFaktur = "" Then Exit Sub
        ' bDariNavigasi is true only while RefreshData loads the invoice reached by navigation.
        bDariNavigasi = True
        RefreshData(sFaktur)
        bDariNavigasi = False
    End Sub

    ''' <summary>
    ''' Printing: cmdCetak shows the print types (Faktur, Surat Jalan, Struct, Tanda Terima, Struct
    ''' POS), then the media (Layar previews, Printer prints), then the forms (Standard with the
    ''' serials of each line, Listing with them numbered, Blank without). A slip goes to the printer
    ''' at once.
    ''' </summary>
    Private Sub SimpleButton9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton9.Click, SimpleButton8.Click, SimpleButton6.Click
        ' SimpleButton9 picks Faktur, SimpleButton8 Surat Jalan, and SimpleButton6 Struct.
        eTipeCetak = If(sender Is SimpleButton9, tipeCetak.Faktur, If(sender Is SimpleButton8, tipeCetak.SuratJalan, tipeCetak.Struct))
        PanelTipeCetak.Visible = False
        panelMedia.Visible = True
        SimpleButton2.Focus()
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click, SimpleButton2.Click
        ' SimpleButton2 prints; SimpleButton1 leaves bPrint false and previews.
        bPrint = sender Is SimpleButton2
        ' A Struct or Struct POS sent to the printer skips the serial panel and prints with
        ' serials, unnumbered.
        If bPrint AndAlso (eTipeCetak = tipeCetak.Struct OrElse eTipeCetak = tipeCetak.StructPOS) Then
            Cetak(True, "N")
            Exit Sub
        End If
        panelMedia.Visible = False
        panelSN.Visible = True
        SimpleButton5.Focus()
    End Sub

    Private Sub SimpleButton5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton5.Click, SimpleButton4.Click, SimpleButton3.Click
        ' SimpleButton3 prints without serials, SimpleButton4 with numbered serials ("Y"), and
        ' SimpleButton5 with serials unnumbered ("N").
        Cetak(sender IsNot SimpleButton3, If(sender Is SimpleButton4, "Y", "N"))
    End Sub

    ''' <summary>
    ''' Builds and shows the report for the chosen type, using the invoice in txtFaktur, the bPrint
    ''' flag and the two serial options.
    ''' </summary>
    Private Sub Cetak(ByVal bAdaSN As Boolean, ByVal sNomor As String)
        Dim sReport As String = "FPenjualan.repx"
        Select Case eTipeCetak
            Case tipeCetak.SuratJalan : sReport = "FSuratJalan.repx"
            Case tipeCetak.TandaTerima : sReport = "FPenjualanTT.repx"
            Case tipeCetak.Struct, tipeCetak.StructPOS : sReport = "FPenjualanStruct.repx"
        End Select
        ' The panels are put back to the first step before the report opens, so the next print
        ' starts with the type choice again.
        PanelCetak.Visible = False
        PanelTipeCetak.Visible = True
        panelMedia.Visible = False
        panelSN.Visible = False
        cmdCetak.Focus()
        ' The stored procedure prepares the invoice's serial data, numbered or not by sNomor,
        ' before the report reads it.
        ExecuteSQLParam("CALL sp_createSNJUAL(@p0,@p1)", txtFaktur.Text, sNomor)
        ' Example: an invoice saved by "admin" and printed by user "kasir" gives sUser "ADM/KAS".
        ' The city line reads the city, then the day, month name and year of dtTgl.
        Dim sUser As String = GetFieldValue("TJUALA", "NO_FAKTUR='" & SqlText(txtFaktur.Text) & "'", "USER_NAME", "").ToString
        ShowReportRibbon(Application.StartupPath & "\Report\" & sReport, "[NO_FAKTUR] = '" & txtFaktur.Text.Replace("'", "''") & "'",
                         {"sSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"},
                         {"", AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax,
                          Strings.Left(sUser, 3).ToUpper & "/" & Strings.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year},
                         "Print Faktur Penjualan", bPrint, bAdaSN, "", "", Nothing, Nothing, eJTrans.FakturPenjualan, txtFaktur.Text, sReport = "FPenjualanStruct.repx", GridView1.RowCount,
                         IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' Resetting bPrint keeps a later preview from printing. The invoice is then reloaded from
        ' the database.
        bPrint = False
        RefreshData(txtFaktur.Text)
    End Sub
End Class
