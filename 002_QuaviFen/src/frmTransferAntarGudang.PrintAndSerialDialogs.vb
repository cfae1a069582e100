' The handlers here print a stock-transfer note through one of several report layouts, open
' serial-number and line-edit dialogs for the focused grid row, filter the grid by item name, and
' look up a branch. The three print handlers follow one path: fill parallel arrays of report
' parameter names and values, choose the layout file from MSYSTEM flags, call ShowReportRibbon,
' then clear bPrint and reload the note. SimpleButton2 sets bPrint to True, and the next print
' handler passes that flag to ShowReportRibbon. The dialog helpers read the focused row and share
' form-level fields such as iLastRow, the sn* fields, bDariForm and bDariFormKey. SqlStr escapes
' text before it is placed inside SQL literals.
Imports BELREVEX.CELLULAR
Imports BELREVEX.pembantu
Imports System.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports QuaviFen.ModulGlobal
Imports QuaviFen.ModuleProject
Imports QuaviFen.ModulDatabase
Partial Public Class frmTransferAntarGudang
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Print variant with an extra leading "sSN" parameter that is left empty, giving eight
    ''' name/value pairs. It is the only print handler that passes True as ShowReportRibbon's
    ''' seventh argument. SimpleButton3 uses the same layout choice with False, and SimpleButton4
    ''' uses False plus a second list layout.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton5.Click
        Dim sFaktur As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        ' sFormula and sIsi are parallel arrays: sFormula(i) names a report parameter and sIsi(i)
        ' holds its value. Both must keep the same length and order. A bound of 7 gives eight
        ' entries.
        Dim sFormula(7) As String
        Dim sIsi(7) As String
        sFormula(0) = "sSN"
        sFormula(1) = "NamaPerusahaan"
        sFormula(2) = "AL1"
        sFormula(3) = "AL2"
        sFormula(4) = "Telp"
        sFormula(5) = "Fax"
        sFormula(6) = "sUser"
        sFormula(7) = "sKota"
        sIsi(0) = ""
        sIsi(1) = AttributToko.sNama
        sIsi(2) = AttributToko.sAlamat1
        sIsi(3) = AttributToko.sAlamat2
        sIsi(4) = AttributToko.sTelp
        sIsi(5) = AttributToko.sFax
        ' Joins the first three letters of the user who saved the note and of the current user,
        ' upper-cased: "admin" and "kasir" give "ADM/KAS". A shorter name is used whole.
        sIsi(6) = Microsoft.VisualBasic.Left(GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & SqlStr(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
        ' Builds the place-and-date line from the note date. For example, day 5 of month 3 gives
        ' the city, then " , 5 ", then GetNamaBulan(3), a space and the year. With string
        ' operands, + and & both concatenate.
        sIsi(7) = AttributToko.sKota + " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year
        Dim sFile As String = ""
        ' When MSYSTEM.HARGA_TRF_GUDANG reads "1", bHideHPP True gives "FTransferGudang.repx" and
        ' bHideHPP False gives "FTransferGudangTH.repx". Any other value, including the ""
        ' default, gives "FTransferGudang2.repx".
        If GetFieldValue("MSYSTEM", "", "HARGA_TRF_GUDANG", "").ToString = "1" Then
            sFile = "FTransferGudang" & IIf(bHideHPP, "", "TH") & ".repx"
        Else
            sFile = "FTransferGudang2.repx"
        End If

        ' When ALAMAT_TRF_GUDANG is "1", the header switches from the store attributes to the
        ' source warehouse's MGUDANG row keyed by txtDrGD. ReDim discards every earlier value, so
        ' all slots are refilled. The fax slot stays empty because only NAMA, AL1, AL2 and TELP
        ' are read.
        If GetFieldValue("MSYSTEM", "", "ALAMAT_TRF_GUDANG", "").ToString = "1" Then
            ReDim sIsi(7)
            sIsi(0) = ""
            sIsi(1) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "NAMA", "").ToString
            sIsi(2) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "AL1", "").ToString
            sIsi(3) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "AL2", "").ToString
            sIsi(4) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "TELP", "").ToString
            sIsi(5) = ""
            sIsi(6) = Microsoft.VisualBasic.Left(GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & SqlStr(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
            sIsi(7) = AttributToko.sKota + " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year
        End If
        ' The stored procedure runs on the note number, with 'N' as its second argument, before
        ' the report opens. SimpleButton3 prints without this call.
        ExecuteSQL("call sp_createSNTRANSFERGUDANG('" & SqlStr(txtNota.Text) & "','N')")
        ' The filter uses sFaktur, which was captured from txtNota on entry. cboTipeKertas index 0
        ' selects half continuous-form paper, and any other index selects full continuous form.
        ShowReportRibbon(Application.StartupPath & "\Report\" & sFile, "[NO_NOTA] = '" & sFaktur & "'", sFormula, sIsi, "Print Tanda Terima", bPrint, True, "", "", Nothing, Nothing, eJTrans.TransferGudang, txtNota.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' bPrint is reset after every print, so only the first print after SimpleButton2 receives
        ' True. RefreshData then reloads the note.
        bPrint = False
        RefreshData(txtNota.Text)
    End Sub

    ''' <summary>
    ''' Same steps as SimpleButton5 but without the sSN parameter, so every value index is one
    ''' lower. It also passes FTransferGudangList.repx, filtered on the same note, as a second
    ''' layout.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton4.Click
        Dim sFaktur As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim sND As String = ""
        Dim sFormula(6) As String
        Dim sIsi(6) As String
        sFormula(0) = "NamaPerusahaan"
        sFormula(1) = "AL1"
        sFormula(2) = "AL2"
        sFormula(3) = "Telp"
        sFormula(4) = "Fax"
        sFormula(5) = "sUser"
        sFormula(6) = "sKota"
        sIsi(0) = AttributToko.sNama
        sIsi(1) = AttributToko.sAlamat1
        sIsi(2) = AttributToko.sAlamat2
        sIsi(3) = AttributToko.sTelp
        sIsi(4) = AttributToko.sFax
        sIsi(5) = Microsoft.VisualBasic.Left(GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & SqlStr(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
        sIsi(6) = AttributToko.sKota + " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year
        ' Empty arrays, not Nothing, are passed as the list layout's parameter names and values.
        Dim sFormula2() As String = {}
        Dim sIsi2() As String = {}
        Dim sFile As String = ""
        If GetFieldValue("MSYSTEM", "", "HARGA_TRF_GUDANG", "").ToString = "1" Then
            sFile = "FTransferGudang" & IIf(bHideHPP, "", "TH") & ".repx"
        Else
            sFile = "FTransferGudang2.repx"
        End If

        If GetFieldValue("MSYSTEM", "", "ALAMAT_TRF_GUDANG", "").ToString = "1" Then
            ' ReDim to bound 6 keeps sIsi the same length as the seven names in sFormula.
            ReDim sIsi(6)
            sIsi(0) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "NAMA", "").ToString
            sIsi(1) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "AL1", "").ToString
            sIsi(2) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "AL2", "").ToString
            sIsi(3) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "TELP", "").ToString
            sIsi(4) = ""
            sIsi(5) = Microsoft.VisualBasic.Left(GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & SqlStr(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
            sIsi(6) = AttributToko.sKota + " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year
        End If
        ExecuteSQL("call sp_createSNTRANSFERGUDANG('" & SqlStr(txtNota.Text) & "','N')")
        ShowReportRibbon(Application.StartupPath & "\Report\" & sFile, "[NO_NOTA] = '" & sFaktur & "'", sFormula, sIsi, "Print Tanda Terima", bPrint, False, Application.StartupPath & "\Report\FTransferGudangList.repx", "[NO_NOTA] = '" & sFaktur & "'", sFormula2, sIsi2, eJTrans.TransferGudang, txtNota.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        bPrint = False
        RefreshData(txtNota.Text)
    End Sub

    ''' <summary>
    ''' Third variant: the same seven parameters as SimpleButton4, but no stored procedure call and
    ''' no second layout.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton3.Click
        Dim sFaktur As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim sFormula(6) As String
        Dim sIsi(6) As String
        sFormula(0) = "NamaPerusahaan"
        sFormula(1) = "AL1"
        sFormula(2) = "AL2"
        sFormula(3) = "Telp"
        sFormula(4) = "Fax"
        sFormula(5) = "sUser"
        sFormula(6) = "sKota"
        sIsi(0) = AttributToko.sNama
        sIsi(1) = AttributToko.sAlamat1
        sIsi(2) = AttributToko.sAlamat2
        sIsi(3) = AttributToko.sTelp
        sIsi(4) = AttributToko.sFax
        sIsi(5) = Microsoft.VisualBasic.Left(GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & SqlStr(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
        sIsi(6) = AttributToko.sKota + " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year
        Dim sFile As String = ""
        If GetFieldValue("MSYSTEM", "", "HARGA_TRF_GUDANG", "").ToString = "1" Then
            sFile = "FTransferGudang" & IIf(bHideHPP, "", "TH") & ".repx"
        Else
            sFile = "FTransferGudang2.repx"
        End If

        If GetFieldValue("MSYSTEM", "", "ALAMAT_TRF_GUDANG", "").ToString = "1" Then
            ReDim sIsi(6)
            sIsi(0) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "NAMA", "").ToString
            sIsi(1) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "AL1", "").ToString
            sIsi(2) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "AL2", "").ToString
            sIsi(3) = GetFieldValue("MGUDANG", "KODE='" & SqlStr(txtDrGD.Text) & "'", "TELP", "").ToString
            sIsi(4) = ""
            sIsi(5) = Microsoft.VisualBasic.Left(GetFieldValue("TTRANSFERGUDANGA", "NO_NOTA='" & SqlStr(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
            sIsi(6) = AttributToko.sKota + " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year
        End If
        ShowReportRibbon(Application.StartupPath & "\Report\" & sFile, "[NO_NOTA] = '" & sFaktur & "'", sFormula, sIsi, "Print Tanda Terima", bPrint, False, "", "", Nothing, Nothing, eJTrans.TransferGudang, txtNota.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        bPrint = False
        RefreshData(txtNota.Text)
    End Sub

    ''' <summary>
    ''' Hides the media panel, sets bPrint for the next print handler, and gives SimpleButton5
    ''' keyboard focus.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        panelMedia.Visible = False
        bPrint = True
        SimpleButton5.Focus()
    End Sub

    Private Sub txtToko_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        ' On confirmation, sValues(1) is copied into txtToko. That change fires EditValueChanged,
        ' which fills txtNamaToko.
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        ' Runs on every edit of the code. An unknown or partial code returns the "" default, which
        ' blanks the name.
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlStr(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    End Sub

    ''' <summary>
    ''' Reconciles each tracked line (TRACKING=1) of the note with its stored serials. QTY becomes
    ''' the count of SN rows in TTRANSFERGUDANGC whose RECNUM_BARANG is the line's RECNUM, and TOTAL
    ''' becomes HARGA times that count. Example: HARGA 1500, QTY 3 and four stored serials give
    ''' QTY=4 and TOTAL=6000. Lines whose QTY already matches are not written.
    ''' </summary>
    Private Sub CekQtyT1()
        ' Without a note number there are no lines to check.
        If txtNota.Text = "" Then Exit Sub
        Dim sKLP As String = ""
        Dim sKODE As String = ""
        Dim dQtyDaftar As Double = 0 'dari database
        Dim dQtySekarang As Double = 0 'dari grid
        Dim dHargaAwal As Double = 0 'dari database
        Dim dHargaSekarang As Double = 0 'dari grid
        Dim sRecnum As String = ""
        sSQL = "SELECT * FROM TTRANSFERGUDANGB WHERE NO_NOTA='" & SqlStr(txtNota.Text) & "' AND TRACKING=1"
        Dim dtSet As New DataSet
        dtSet = GetDataSet("TTRANSFERGUDANGB", sSQL)
        If dtSet.Tables("TTRANSFERGUDANGB").Rows.Count > 0 Then
            'BACA DATA MASTER PER ITEM YG DITRACKING POTONGAN
            For s = 0 To dtSet.Tables("TTRANSFERGUDANGB").Rows.Count - 1

                sRecnum = dtSet.Tables("TTRANSFERGUDANGB").Rows(s)("RECNUM").ToString
                sKLP = dtSet.Tables("TTRANSFERGUDANGB").Rows(s)("KLP").ToString
                sKODE = dtSet.Tables("TTRANSFERGUDANGB").Rows(s)("KODE").ToString
                Dim DeltaQty As Double = 0
                dQtySekarang = GetFieldCount("TTRANSFERGUDANGC", "NO_NOTA='" & SqlStr(txtNota.Text) & "' AND RECNUM_BARANG='" & SqlStr(sRecnum) & "'", "SN")
                dHargaSekarang = CDbl(dtSet.Tables("TTRANSFERGUDANGB").Rows(s)("HARGA")) * dQtySekarang
                If CDbl(dtSet.Tables("TTRANSFERGUDANGB").Rows(s)("QTY")) <> dQtySekarang Then
                    ' TOTAL is formatted with InvariantCulture so the decimal separator is a dot
                    ' regardless of the Windows locale.
                    sSQL = "UPDATE TTRANSFERGUDANGB SET QTY=" & dQtySekarang & ",TOTAL=" & (dHargaSekarang - DeltaQty).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE NO_NOTA='" & SqlStr(txtNota.Text) & "' AND RECNUM='" & SqlStr(sRecnum) & "'"
                    ExecuteSQL(sSQL)
                    ' The grid reloads after each corrected line, so several mismatches cause
                    ' several reloads.
                    RefreshGrid(txtNota.Text, "")
                End If
            Next
        End If

    End Sub


    ''' <summary>
    ''' Opens the serial dialog for every serial on the note, not only the focused line. The
    ''' IMEITEMP rows for this session's RANDOM_ID are replaced by all TTRANSFERGUDANGC rows of the
    ''' note, and bCtrl_F4 is set to True. It returns early when bDariFormKey is set, saving is
    ''' disabled, or the focused row is the grid's new-item row.
    ''' </summary>
    Private Sub frmSN_CtrlF5()
        Try
            If bDariFormKey Then Exit Sub
            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            ' Records the focused row handle in iLastRow before any dialog opens.
            iLastRow = GridView1.FocusedRowHandle
            Dim sTrack As String = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "TRACKING").ToString
            snNota = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NO_NOTA").ToString
            snKLP = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KLP").ToString
            snKode = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KODE").ToString
            snGD = txtDrGD.Text
            snGDke = txtKeGD.Text
            ' Clearing bDariFormKey here stops the guard at the top from blocking the next call.
            If bDariForm = True Then
                bDariForm = False
                bDariFormKey = False
            End If
            If sTrack = "1" Then
                ' Deleting before inserting leaves only the rows copied next under RANDOM_ID.
                ' HPP_SN is staged as 0 and GD as an empty string.
                ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                sSQL = sSQL & "SELECT RECNUM_BARANG,NO_NOTA AS NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TTRANSFERGUDANGC WHERE NO_NOTA='" & SqlStr(txtNota.Text) & "' ORDER BY RECNUM "
                ExecuteSQL(sSQL)
                bCtrl_F4 = True
                snNota = txtNota.Text
                snGD = txtDrGD.Text
                snGDke = txtKeGD.Text
                frmNewSN.Refresh()
                frmNewSN.Text = "Serial Number - Transfer Gudang"
                frmNewSN.sn_Form = frmNewSN.sForm.TTRANSFERGUDANGC
                frmNewSN.txtNamaBarang.Text = "[SHIFT + F4]"
                frmNewSN.txtNoFaktur.Text = txtNota.Text
                frmNewSN.ShowDialog()
                ' Assigning Nothing to the default form instance makes the next reference create a
                ' new dialog, so values set on it here do not carry over.
                frmNewSN = Nothing
            End If
            GridView1.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub repSN_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    ''' <summary>
    ''' Per-line version of the serial dialog. It stages only serials whose RECNUM_BARANG equals the
    ''' focused row's RECNUM, passes that RECNUM as sRecnuMBARANG, shows the item name, and sets
    ''' bCtrl_F4 to False. Exceptions are shown in a message box.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey Then Exit Sub
            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            Dim sTrack As String = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "TRACKING").ToString
            snNota = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NO_NOTA").ToString
            snKLP = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KLP").ToString
            snKode = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KODE").ToString
            snGD = txtDrGD.Text
            snGDke = txtKeGD.Text
            Dim sNoUrut As String = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString
            If bDariForm = True Then
                bDariForm = False
                bDariFormKey = False
            End If
            ' Only rows whose TRACKING is "1" open the dialog. Other rows just return focus to the
            ' grid.
            If sTrack = "1" Then
                ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
                sSQL = "INSERT INTO IMEITEMP(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,GD,RANDOM_ID) " & vbCrLf
                sSQL = sSQL & "SELECT RECNUM_BARANG,NO_NOTA AS NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,'" & RANDOM_ID & "' AS RANDOM_ID FROM TTRANSFERGUDANGC WHERE NO_NOTA='" & SqlStr(txtNota.Text) & "' AND RECNUM_BARANG='" & SqlStr(sNoUrut) & "' ORDER BY RECNUM "
                ExecuteSQL(sSQL)
                bCtrl_F4 = False
                frmNewSN.Refresh()
                frmNewSN.sRecnuMBARANG = sNoUrut
                frmNewSN.Text = "Serial Number - Transfer Gudang"
                frmNewSN.sn_Form = frmNewSN.sForm.TTRANSFERGUDANGC
                frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NAMA").ToString
                frmNewSN.txtNoFaktur.Text = txtNota.Text
                frmNewSN.ShowDialog()
                frmNewSN = Nothing
            End If
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub repEdit_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        frmEdit()
    End Sub
    ''' <summary>
    ''' Copies the focused line's values, as strings, into frmEditTransaksi.sEdit, together with the
    ''' note number and both warehouses, and marks the source as TTRANSFERGUDANGB. It then shows the
    ''' dialog modally. It uses the same three early exits as the serial dialogs.
    ''' </summary>
    Private Sub frmEdit()
        Try
            If bDariFormKey Then Exit Sub
            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            iLastRow = GridView1.FocusedRowHandle
            With frmEditTransaksi.sEdit
                frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TTRANSFERGUDANGB
                .FAKTUR = txtNota.Text
                .KLP = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KLP").ToString
                .KODE = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "KODE").ToString
                .PERINCIAN = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NAMA").ToString
                .GUDANG = txtDrGD.Text
                .keGUDANG = txtKeGD.Text
                .QTY = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "QTY").ToString
                .HARGA = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "HARGA").ToString
                .DISC = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "DISC").ToString
                .NILAI_DISC = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "NILAI_DISC").ToString
                .TOTAL = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "TOTAL").ToString
                .RECNUM = GridView1.GetRowCellValue(Me.GridView1.FocusedRowHandle, "RECNUM").ToString
            End With
            If bDariForm = True Then
                bDariForm = False
                bDariFormKey = False
            End If

            frmEditTransaksi.ShowDialog()
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The row delete button hands off to DeleteGrid.
    ''' </summary>
    Private Sub repDelete_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        DeleteGrid()
    End Sub

    ''' <summary>
    ''' Enter moves focus to the grid and keeps the filter. Escape clears the text, reloads the grid
    ''' without a filter and hides the search panel.
    ''' </summary>
    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdGrid.Focus()
        ElseIf e.KeyCode = Keys.Escape Then
            txtSearch.Text = ""
            RefreshGrid(txtNota.Text, "")
            panelSearch.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Clears the filter but keeps the search panel open, with focus back in the search box.
    ''' </summary>
    Private Sub PictureEdit2_Click(sender As System.Object, e As System.EventArgs) Handles PictureEdit2.Click
        txtSearch.Text = ""
        RefreshGrid(txtNota.Text, "")
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Closes the search panel and drops the filter.
    ''' </summary>
    Private Sub PictureEdit1_Click(sender As System.Object, e As System.EventArgs) Handles PictureEdit1.Click
        panelSearch.Visible = False
        txtSearch.Text = ""
        RefreshGrid(txtNota.Text, "")
    End Sub

    Private Sub txtSearch_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtSearch.EditValueChanged
        ' Each edit reloads the grid with an extra clause appended to RefreshGrid's query. The
        ' text is escaped the same way as SqlStr: "it's" gives NAMA LIKE '%it''s%'. Clearing
        ' txtSearch in the other handlers also fires this event, so they run a '%%' reload before
        ' their own unfiltered one.
        RefreshGrid(txtNota.Text, "AND NAMA LIKE '%" & txtSearch.Text.Replace("\", "\\").Replace("'", "''") & "%'")
    End Sub

    ''' <summary>
    ''' Nothing becomes "". Backslashes are doubled before quotes, so characters added by one step
    ''' are not escaped again: a\b'c becomes a\\b''c.
    ''' </summary>
    Private Function SqlStr(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function
End Class
