' Handles picking an item into the refund-sale grid and printing the refund invoice. Pressing the
' name editor's button or F1 runs PromptBRG, which reads the chosen item from the form-level
' sValues array by column position and fills the focused row. Each filled row gets a price history
' value from GetHargaJualAkhir and a warehouse code taken from the newest opening-stock or
' purchase record. For printing, SimpleButton1 or SimpleButton2 first sets bPrint and hides the
' media panel. One of SimpleButton5, SimpleButton4 or SimpleButton3 then builds header parameters
' and calls ShowReportRibbon, after which bPrint is reset to False and the note is reloaded.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports BELREVEX.CELLULAR

Partial Public Class frmRefundPenjualan
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles every backslash and every single quote so the value can sit inside a quoted SQL
    ''' literal, and turns Nothing into an empty string. For example, O'Neil\A becomes O''Neil\\A.
    ''' Each SQL string in this class passes user or grid text through it before concatenation.
    ''' </summary>
    Private Shared Function SqlSafe(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Acts only when the focused row is the grid's new-item row; on an existing row it does
    ''' nothing. The prompt's choice arrives in the shared sValues array, indexed by the query's
    ''' column order.
    ''' </summary>
    Private Sub PromptBRG()
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            If bAdaToko Then sAdaToko = txtToko.Text
            ' Lists active items only (AKTIF=1), with PERSEDIAAN always 0. In multi-store mode a
            ' constant TOKO column holding the store code is added, unless the store code is "00".
            ' sValues positions follow this column list: 0 NAMA, 2 TRACKING, 6 KODE, 7 KLP, 8
            ' SATUAN.
            sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " & IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",'" & SqlSafe(txtToko.Text) & "' AS TOKO"), "") & " FROM MBARANG A WHERE A.AKTIF=1) TBA "
            ' The title, width and visibility arrays line up with the query columns by position.
            ' The last visibility flag shows the Toko column only when bAdaToko is set.
            If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG", New String() {"Nama Barang", "P/N", " ", _
                                                                         "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                                False, New String() {"NAMA"}, New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0, 60}, _
                                New Boolean() {True, False, True, False, True, True, False, False, False, IIf(bAdaToko, True, False)}, False) Then

                ' bPromptGrid is held True while the cells below are written by code and is
                ' cleared at the end of the method.
                bPromptGrid = True

                ' The row is checked again after the prompt closes. If it is still the new-item
                ' row, AddNewRow creates a real row before the values are written. Otherwise the
                ' values go into whichever row now has focus, without adding one.
                If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                    bPromptGrid = True

                    GridView1.AddNewRow()
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("FAKTUR"), "")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))

                    ' A new line starts with HARGA and TOTAL at 0 and QTY at 1. HARGA_LAMA gets
                    ' the item's most recent sale price, or 0 if the item has none.
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA_LAMA"), GetHargaJualAkhir(sValues(7), sValues(6)))
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")


                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_NOTA"), txtNota.Text)

                    '============= Get INPOS ==================
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                    '========================================
                    '============= Get GD =====================
                    Dim dGD As String = IIf(CStr(GetFieldValue("MLOGIN", "UID='" & SqlSafe(sUserName) & "'", "GD", "")).ToString <> "", CStr(GetFieldValue("MLOGIN", "UID='" & SqlSafe(sUserName) & "'", "GD", "")).ToString, CStr(GetFieldValue("MSYSTEM", "", "GD6", "")).ToString)
                    ' The default warehouse is the login's GD, or the system's GD6 when the login
                    ' has none. This query then merges opening-stock and purchase lines for the
                    ' item, sorts them newest first and keeps one, so the latest recorded
                    ' warehouse wins.
                    sSQL = "SELECT T1.GD FROM(SELECT A.TGL,B.GD FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & "WHERE B.KLP='" & SqlSafe(sValues(7)) & "' AND B.KODE='" & SqlSafe(sValues(6)) & "'" & vbCrLf
                    sSQL = sSQL & "UNION ALL SELECT A.TGL,B.GD FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & "WHERE B.KLP='" & SqlSafe(sValues(7)) & "' AND B.KODE='" & SqlSafe(sValues(6)) & "'" & vbCrLf
                    sSQL = sSQL & ") T1 ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf

                    Dim mdsTmp As New DataSet
                    mdsTmp = GetDataSet("GD", sSQL)
                    ' When the item has no opening-stock or purchase rows, the login or system
                    ' default is kept.
                    If mdsTmp.Tables("GD").Rows.Count > 0 Then dGD = mdsTmp.Tables("GD").Rows(0)("GD").ToString

                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), dGD)

                    bPromptGrid = True
                    ' Commits the newly added row. The Else branch below writes into an existing
                    ' row and does not call this.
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

                    '============= Get INPOS ==================
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
                    '========================================
                    '============= Get GD =====================
                    Dim dGD As String = IIf(CStr(GetFieldValue("MLOGIN", "UID='" & SqlSafe(sUserName) & "'", "GD", "")).ToString <> "", CStr(GetFieldValue("MLOGIN", "UID='" & SqlSafe(sUserName) & "'", "GD", "")).ToString, CStr(GetFieldValue("MSYSTEM", "", "GD6", "")).ToString)
                    sSQL = "SELECT T1.GD FROM(SELECT A.TGL,B.GD FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR " & "WHERE B.KLP='" & SqlSafe(sValues(7)) & "' AND B.KODE='" & SqlSafe(sValues(6)) & "'" & vbCrLf
                    sSQL = sSQL & "UNION ALL SELECT A.TGL,B.GD FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR " & "WHERE B.KLP='" & SqlSafe(sValues(7)) & "' AND B.KODE='" & SqlSafe(sValues(6)) & "'" & vbCrLf
                    sSQL = sSQL & ") T1 ORDER BY T1.TGL DESC LIMIT 1" & vbCrLf

                    Dim mdsTmp As New DataSet
                    mdsTmp = GetDataSet("GD", sSQL)
                    If mdsTmp.Tables("GD").Rows.Count > 0 Then dGD = mdsTmp.Tables("GD").Rows(0)("GD").ToString
                    GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("GD"), dGD)

                End If

                ' Focus returns to the NAMA column whichever branch ran.
                GridView1.FocusedColumn = GridView1.Columns("NAMA")
                bPromptGrid = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the HARGA of the item's sale line whose sale header has the latest TGL. It returns 0
    ''' when the item was never sold or when anything fails, including a DBNull HARGA that CDbl
    ''' cannot convert.
    ''' </summary>
    Private Function GetHargaJualAkhir(ByVal sKLP As String, ByVal sKODE As String) As Double
        Try
            sSQL = "SELECT A.TGL,B.HARGA FROM TJUALA A INNER JOIN TJUALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlSafe(sKLP) & "' AND B.KODE='" & SqlSafe(sKODE) & "' ORDER BY A.TGL DESC LIMIT 1"
            Dim MyDS As New DataSet()
            MyDS = GetDataSet("HARGA", sSQL)
            If MyDS.Tables("HARGA").Rows.Count > 0 Then
                Return CDbl(MyDS.Tables("HARGA").Rows(0).Item("HARGA"))
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' The button and the F1 key in the name editor both lead to the same item prompt.
    ''' </summary>
    Private Sub reLookNama_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
    End Sub

    Private Sub reLookNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        Select Case e.KeyCode
            Case Keys.F1
                PromptBRG()
        End Select
    End Sub
    ''' <summary>
    ''' Chooses bPrint = False and hides the media panel. Focus then moves to SimpleButton5, so it
    ''' becomes the default print action.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        bPrint = False
        panelMedia.Visible = False
        SimpleButton5.Focus()
    End Sub

    ''' <summary>
    ''' Prints the invoice with eight header parameters, including an empty sSN. The stored
    ''' procedure is called with the note number and 'N' before the report is opened.
    ''' </summary>
    Private Sub SimpleButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton5.Click
        Dim sNota As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        ' Holds eight elements, indices 0 to 7. Titles and values are paired by index. This local
        ' sValues hides the form-level array that the prompts fill.
        Dim sTitle(7) As String
        Dim sValues(7) As String

        sTitle(0) = "sSN"
        sTitle(1) = "NamaPerusahaan"
        sTitle(2) = "AL1"
        sTitle(3) = "AL2"
        sTitle(4) = "Telp"
        sTitle(5) = "Fax"
        sTitle(6) = "sUser"
        sTitle(7) = "sKota"

        sValues(0) = ""
        sValues(1) = AttributToko.sNama
        sValues(2) = AttributToko.sAlamat1
        sValues(3) = AttributToko.sAlamat2
        sValues(4) = AttributToko.sTelp
        sValues(5) = AttributToko.sFax
        ' A user name shorter than three characters is used whole. For example,
        ' stored "admin" and current "kasir" give "ADM/KAS".
        sValues(6) = Microsoft.VisualBasic.Left(GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & SqlSafe(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
        ' Builds the place-and-date line as the city, " , ", the day number, the month name from
        ' GetNamaBulan and the four-digit year.
        sValues(7) = AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & Year(dtTgl.DateTime)

        ExecuteSQL("call sp_createSNREFUNDJUAL('" & SqlSafe(txtNota.Text) & "','N')")
        ' Paper type follows the combo box: index 0 selects half continuous form and any other
        ' index selects full continuous form. The seventh argument is True only in this handler.
        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPenjualan.repx", "[NO_NOTA] = '" & sNota & "'", sTitle, sValues, "Print Faktur Refund Penjualan", bPrint, True, "", "", Nothing, Nothing, eJTrans.RefundPenjualan, txtNota.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)

        ' Resetting bPrint means the next print uses False unless SimpleButton2 is chosen again.
        bPrint = False

        RefreshData(txtNota.Text)
    End Sub

    ''' <summary>
    ''' Uses the same report with seven parameters and no sSN. It adds FRefundPenjualanList.repx as
    ''' a second report filtered by the same note. Its parameter arrays are declared with upper
    ''' bound -1, which makes them empty.
    ''' </summary>
    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Dim sNota As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim sTitle(6) As String
        Dim sValues(6) As String

        sTitle(0) = "NamaPerusahaan"
        sTitle(1) = "AL1"
        sTitle(2) = "AL2"
        sTitle(3) = "Telp"
        sTitle(4) = "Fax"
        sTitle(5) = "sUser"
        sTitle(6) = "sKota"

        sValues(0) = AttributToko.sNama
        sValues(1) = AttributToko.sAlamat1
        sValues(2) = AttributToko.sAlamat2
        sValues(3) = AttributToko.sTelp
        sValues(4) = AttributToko.sFax
        sValues(5) = Microsoft.VisualBasic.Left(GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & SqlSafe(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
        sValues(6) = AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & Year(dtTgl.DateTime)

        Dim sTitleSub(-1) As String
        Dim sValueSub(-1) As String
        ExecuteSQL("call sp_createSNREFUNDJUAL('" & SqlSafe(txtNota.Text) & "','N')")
        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPenjualan.repx", "[NO_NOTA] = '" & sNota & "'", sTitle, sValues, "Print Faktur Refund Penjualan", bPrint, False, Application.StartupPath & "\Report\FRefundPenjualanList.repx", "[NO_NOTA] = '" & sNota & "'", sTitleSub, sValueSub, eJTrans.RefundPenjualan, txtNota.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)


        bPrint = False

        RefreshData(txtNota.Text)
    End Sub

    ''' <summary>
    ''' Prints the same report with seven parameters and no second report. Unlike the two handlers
    ''' above, it does not call sp_createSNREFUNDJUAL first.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Dim sNota As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()

        Dim sTitle(6) As String
        Dim sValues(6) As String

        sTitle(0) = "NamaPerusahaan"
        sTitle(1) = "AL1"
        sTitle(2) = "AL2"
        sTitle(3) = "Telp"
        sTitle(4) = "Fax"
        sTitle(5) = "sUser"
        sTitle(6) = "sKota"

        sValues(0) = AttributToko.sNama
        sValues(1) = AttributToko.sAlamat1
        sValues(2) = AttributToko.sAlamat2
        sValues(3) = AttributToko.sTelp
        sValues(4) = AttributToko.sFax
        sValues(5) = Microsoft.VisualBasic.Left(GetFieldValue("TREFUNDJUALA", "NO_NOTA='" & SqlSafe(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper
        sValues(6) = AttributToko.sKota & " , " & dtTgl.DateTime.Day & " " & GetNamaBulan(dtTgl.DateTime.Month) & " " & Year(dtTgl.DateTime)

        ShowReportRibbon(Application.StartupPath & "\Report\FRefundPenjualan.repx", "[NO_NOTA] = '" & sNota & "'", sTitle, sValues, "Print Faktur Refund Penjualan", bPrint, False, "", "", Nothing, Nothing, eJTrans.RefundPenjualan, txtNota.Text, False, 1, IIf(cboTipeKertas.SelectedIndex = 0, eTipeKertas.HalfContinousForm, eTipeKertas.FullContinousForm), "", "", Nothing)


        bPrint = False

        RefreshData(txtNota.Text)
    End Sub

    ''' <summary>
    ''' Chooses bPrint = True, the counterpart of SimpleButton1, before a print button is pressed.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        panelMedia.Visible = False
        bPrint = True
        SimpleButton5.Focus()
    End Sub

    ''' <summary>
    ''' The branch prompt's second column is KODE, so sValues(1) is the branch code written into
    ''' txtToko.
    ''' </summary>
    Private Sub txtToko_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtToko.ButtonClick
        If ShowPrompt("Prompt Cabang", "SELECT NAMA,KODE,AL1 FROM MCABANG", "MCABANG", _
                                                                    New String() {"Nama", "Kode", "Alamat"}, False, _
                                                                    New String() {"NAMA"}, New Integer() {200, 100, 200}, _
                                                                            New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtToko.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Changing the store code reloads the warehouse lookup and shows the branch name. An unknown
    ''' code shows an empty name.
    ''' </summary>
    Private Sub txtToko_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToko.EditValueChanged
        SetLookUpGD()
        txtNamaToko.Text = GetFieldValue("MCABANG", "KODE='" & SqlSafe(txtToko.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub repSN_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repSN.ButtonClick
        frmSN()
    End Sub
    ''' <summary>
    ''' Exits without action when bDariFormKey is set, when saving is disabled, or when the focused
    ''' row is the new-item row. It records the row in iLastRow and copies the row's note, KLP,
    ''' KODE, GD and prices into form-level fields. Then it opens the serial-number dialog, but only
    ''' for items whose TRACKING is "1".
    ''' </summary>
    Private Sub frmSN()
        Try
            If bDariFormKey Then Exit Sub
            If Not cmdSimpan.Enabled Then Exit Sub

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                Exit Sub
            End If
            iLastRow = GridView1.FocusedRowHandle

            Dim stracking As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString
            Dim sRecNum As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString

            snNota = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NO_NOTA").ToString
            snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
            snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
            snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
            ' HARGA and HARGA_LAMA must be numeric. A DBNull makes CDbl throw, and the Catch
            ' then shows the error without opening the dialog.
            snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
            snHargaLama = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA_LAMA"))


            ' When bDariForm is set, both it and bDariFormKey are cleared, so the bDariFormKey
            ' guard above will not block the next call.
            If bDariForm Then
                bDariForm = False
                bDariFormKey = False
            End If

            ' Items that are not tracked skip the dialog, and focus simply returns to the grid.
            If stracking = "1" Then
                With frmNewSN
                    .Refresh()
                    .sRecnuMBARANG = sRecNum
                    .Text = "Serial Number - Refund Jual"
                    .sn_Form = frmNewSN.sForm.TREFUNDJUALC
                    .txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
                    .txtNoFaktur.Text = txtNota.Text
                    .ShowDialog()
                End With
                frmNewSN = Nothing

            End If
            GridView1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The edit button in the grid hands off to frmEdit.
    ''' </summary>
    Private Sub repEdit_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repEdit.ButtonClick
        frmEdit()
    End Sub

End Class
