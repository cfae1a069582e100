' Lets the user add a purchase-refund line by choosing an item from a prompt, and prints the
' refund note in three layouts. PromptBRG fills the grid row from the chosen item's sValues,
' prices it with GetHargaBeliAkhir, and picks a warehouse from the item's most recent stock
' history. The print buttons rely on an earlier choice of media: SimpleButton2 and SimpleButton1
' set bPrint, and each print passes bPrint on and then resets it to False. frmSN and frmEdit share
' the same guards and hand the focused row's values to a dialog.
Imports BELREVEX

Partial Public Class frmRefundPembelian
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub PromptBRG()
        ' The prompt opens only from the new-item row; the Else branch below fills the focused row
        ' in place and never adds a row.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then Exit Sub
        If bAdaToko Then sAdaToko = txtToko.Text
        ' Lists active items only, with PERSEDIAAN fixed at 0. With bMultiToko set and branch
        ' "01", a constant column ",'01' AS TOKO" is added; branch "00" or no multi-branch gives
        ' no TOKO column.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",'" & EscapeSqlText(txtToko.Text) & "' AS TOKO"), "") & " FROM MBARANG A WHERE A.AKTIF=1) TBA "

        ' The caption, width and visibility arrays match the SELECT columns by position, and
        ' sValues uses the same order: 0 NAMA, 2 TRACKING, 6 KODE, 7 KLP, 8 SATUAN. Width 0 hides
        ' KODE, KLP and SATUAN. A True result means an item was chosen.
        If ShowPromptBarang("Prompt Barang", sSQL,
                    "MBARANG", New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, False,
                    New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0, 60}, New Boolean() {True, False, True, False, True, True, False, False, False, IIf(bAdaToko, True, False)}, False) Then

            ' bPromptGrid stays True while the cells are written and is cleared only after focus
            ' returns to NAMA.
            bPromptGrid = True
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                bPromptGrid = True
                ' AddNewRow moves focus to the added row, so every SetRowCellValue below writes to
                ' that row.
                GridView1.AddNewRow()
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("FAKTUR"), "")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                ' A new line starts at QTY 1 with HARGA and TOTAL 0, and HARGA_LAMA holds the last
                ' purchase price. The other partial file computes TOTAL as QTY*(HARGA_LAMA-HARGA).
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA_LAMA"), GetHargaBeliAkhir(sValues(7), sValues(6)))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNota.Text)
                ' INPOS is looked up by KLP and KODE joined with a dot, e.g. KLP "A" and KODE
                ' "001" give "A.001".
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))

                ' The default warehouse is the user's GD from MLOGIN, or MSYSTEM.GD5 when that is
                ' empty. IIf evaluates both branches, so all three lookups always run.
                Dim sGD As String = IIf(GetFieldValue("MLOGIN", "UID='" & sUserName & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & sUserName & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD5", "").ToString)
                ' Takes the GD of the newest-dated opening-stock or purchase line for this item,
                ' which replaces the default. With no such history, the default stays.
                sSQL = "SELECT T1.GD FROM(SELECT A.TGL,B.GD FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sValues(7) & "' AND B.KODE='" & sValues(6) & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL SELECT A.TGL,B.GD FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sValues(7) & "' AND B.KODE='" & sValues(6) & "'" & vbCrLf
                sSQL = sSQL & ") T1 ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf
                Dim ds As New DataSet
                ds = GetDataSet("GD", sSQL)
                If ds.Tables("GD").Rows.Count > 0 Then sGD = ds.Tables("GD").Rows(0).Item("GD").ToString
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), sGD)
                bPromptGrid = True
                ' Commits the new row after all of its cells are set.
                GridView1.UpdateCurrentRow()
            Else
                ' This branch fills the same cells as the one above but does not call
                ' UpdateCurrentRow.
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("FAKTUR"), "")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA_LAMA"), GetHargaBeliAkhir(sValues(7), sValues(6)))
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNota.Text)
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                Dim sGD As String = IIf(GetFieldValue("MLOGIN", "UID='" & sUserName & "'", "GD", "").ToString <> "", GetFieldValue("MLOGIN", "UID='" & sUserName & "'", "GD", "").ToString, GetFieldValue("MSYSTEM", "", "GD5", "").ToString)
                sSQL = "SELECT T1.GD FROM(SELECT A.TGL,B.GD FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sValues(7) & "' AND B.KODE='" & sValues(6) & "'" & vbCrLf
                sSQL = sSQL & "UNION ALL SELECT A.TGL,B.GD FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sValues(7) & "' AND B.KODE='" & sValues(6) & "'" & vbCrLf
                sSQL = sSQL & ") T1 ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf
                Dim ds As New DataSet
                ds = GetDataSet("GD", sSQL)
                If ds.Tables("GD").Rows.Count > 0 Then sGD = ds.Tables("GD").Rows(0).Item("GD").ToString
                GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), sGD)
            End If
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False

        End If
    End Sub

    ''' <summary>
    ''' Returns HARGA from the newest-dated opening-stock or purchase line for the item. It returns
    ''' 0 when there is none, and also on any error, including a NULL HARGA that fails conversion to
    ''' Double.
    ''' </summary>
    Private Function GetHargaBeliAkhir(ByVal sKLP As String, ByVal sKODE As String) As Double
        Try
            ' Overwrites the form-level sSQL, so callers cannot rely on sSQL keeping its value
            ' across this call.
            sSQL = "SELECT * FROM(SELECT A.TGL,B.HARGA FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "'" & vbCrLf
            sSQL = sSQL & "UNION ALL" & vbCrLf
            sSQL = sSQL & "SELECT A.TGL,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & sKLP & "' AND B.KODE='" & sKODE & "') T1 ORDER BY T1.TGL DESC LIMIT 1"
            Dim ds As New DataSet
            ds = GetDataSet("HARGA", sSQL)
            If ds.Tables("HARGA").Rows.Count > 0 Then
                Return ds.Tables("HARGA").Rows(0)("HARGA")
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' MySqlHelper.EscapeString escapes quotes and backslashes for use inside a single-quoted MySQL
    ''' literal. It adds no surrounding quotes, so callers supply them.
    ''' </summary>
    Private Function EscapeSqlText(ByVal sValue As String) As String
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValue)
    End Function

    Private Sub reLookNama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        ' F1 in the name editor opens the same item prompt as its button.
        If e.KeyCode = Keys.F1 Then
            PromptBRG()
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Together with SimpleButton2, this sets the media choice that the next print passes to
        ' ShowReportRibbon as bPrint. Either button then hides the panel and moves focus to
        ' SimpleButton5.
        bPrint = False
        panelMedia.Visible = False
        SimpleButton5.Focus()
    End Sub

    ''' <summary>
    ''' Regenerates the note's serial data through sp_createSNREFUNDBELI before showing the report,
    ''' and also passes an empty sSN parameter.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim sNota As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        ' values1 holds report parameter names and values2 their values, paired by position.
        Dim values1 As String() = {"sSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' sUser joins the first three letters of the note's creator and of the current user,
        ' uppercased, e.g. "admin" and "kasir" give "ADM/KAS". sKota reads like "city , 5
        ' monthname 2024", taken from dtTgl.
        Dim values2 As String() = {"", AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax,
                                   Microsoft.VisualBasic.Left(GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & EscapeSqlText(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper,
                              AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        ExecuteSQL("call sp_createSNREFUNDBELI('" & EscapeSqlText(txtNota.Text) & "','N')")
        ' With bHideHPP False the layout is FRefundPembelianTH.repx, otherwise
        ' FRefundPembelian.repx. Paper index 0 selects half continuous form, any other index full
        ' continuous form.
        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPembelian" & IIf(bHideHPP, "", "TH") & ".repx", "[NO_NOTA] = '" & sNota & "'",
                  values1, values2, "Print Faktur Refund Pembelian", bPrint, True, "", "", Nothing, Nothing, eJTrans.RefundPembelian, txtNota.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        ' bPrint is reset after each print, so every print needs a fresh media choice. The note is
        ' then reloaded.
        bPrint = False
        RefreshData(txtNota.Text)
    End Sub

    ''' <summary>
    ''' Same as SimpleButton5 but without the sSN parameter, and it adds the
    ''' FRefundPembelianList.repx subreport filtered to the same note with empty parameter arrays.
    ''' </summary>
    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim sNota As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim sSN As String = ""
        Dim values1 As String() = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim values2 As String() = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax,
                                   Microsoft.VisualBasic.Left(GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & EscapeSqlText(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper,
                              AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        Dim subReportsValues1 As String() = {}
        Dim subReportsValues2 As String() = {}
        ExecuteSQL("call sp_createSNREFUNDBELI('" & EscapeSqlText(txtNota.Text) & "','N')")
        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPembelian" & IIf(bHideHPP, "", "TH") & ".repx", "[NO_NOTA] = '" & sNota & "'",
                          values1, values2, "Print Faktur Refund Pembelian", bPrint, False, Application.StartupPath & "\Report\FRefundPembelianList.repx", "[NO_NOTA] = '" & sNota & "'",
                        subReportsValues1, subReportsValues2, eJTrans.RefundPembelian, txtNota.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        bPrint = False
        RefreshData(txtNota.Text)
    End Sub

    ''' <summary>
    ''' This layout skips the serial stored procedure and has no subreport.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim sNota As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim values1 As String() = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim values2 As String() = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax,
                                   Microsoft.VisualBasic.Left(GetFieldValue("TREFUNDBELIA", "NO_NOTA='" & EscapeSqlText(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper,
                              AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & dtTgl.DateTime.Year}
        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPembelian" & IIf(bHideHPP, "", "TH") & ".repx", "[NO_NOTA] = '" & sNota & "'",
                         values1, values2, "Print Faktur Refund Pembelian", bPrint, False, "", "", Nothing, Nothing, eJTrans.RefundPembelian, txtNota.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)
        bPrint = False
        RefreshData(txtNota.Text)
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        panelMedia.Visible = False
        ' Selects the other media choice; SimpleButton1 sets bPrint to False.
        bPrint = True
        SimpleButton5.Focus()
    End Sub

    Private Sub txtToko_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG",
                           "MCABANG", New String() {"Nama", "Kode", "Alamat"}, False,
                           New String() {"NAMA"}, New Integer() {200, 100, 200}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' sValues(1) is KODE because the prompt columns are NAMA, KODE, AL1.
            txtToko.Text = sValues(1)
        End If
    End Sub

    Private Sub txtToko_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtToko.EditValueChanged
        ' A branch change reloads the warehouse lookup first, then shows the branch name. An
        ' unknown code shows an empty name through the "" default.
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & EscapeSqlText(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub repSN_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    ''' <summary>
    ''' Uses the same guards as frmEdit: the dialog stays closed while bDariFormKey is set, while
    ''' saving is disabled, or on the new-item row.
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey Then Exit Sub
            If cmdSimpan.Enabled = False Then Exit Sub
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
            ' Stores the focused row's key values in form-level fields before the dialog opens.
            ' snHarga and snHargaLama take the raw cell objects, not strings.
            iLastRow = GridView1.FocusedRowHandle
            Dim sTracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
            snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
            snHargaLama = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA")
            Dim sRecNum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            ' Entering from the form clears both bDariForm and bDariFormKey, so the bDariFormKey
            ' guard above does not block the next call.
            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If
            ' Only serial-tracked lines (TRACKING "1") open the serial dialog; other lines just
            ' return focus to the grid.
            If sTracking = "1" Then

                frmNewSN.Refresh()
                frmNewSN.sRecnuMBARANG = sRecNum
                frmNewSN.Text = "Serial Number - Refund Beli"
                frmNewSN.sn_Form = frmNewSN.sForm.TREFUNDBELIC
                frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                frmNewSN.txtNoFaktur.Text = txtNota.Text
                frmNewSN.ShowDialog()
                frmNewSN = Nothing
            End If
            GridView1.Focus()
        Catch ex As Exception
            ' Any error is shown as a message and not raised.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub repEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        ' Opens the edit dialog defined in the other partial file, which applies the same guards
        ' as frmSN.
        frmEdit()
    End Sub

End Class
