' Shows the rows of a query held in Prompts in grdGrid, lets the user filter them on one column,
' and shows the line items of the focused row in a second grid chosen by Prompts.eJenisTrans.
' Pressing Enter in txtCari calls RefreshGrid, which wraps Prompts.sQuery with a WHERE, adds ORDER
' BY from Prompts.sOrder and then Prompts.sLimit, fills grdGrid and then calls RefreshGridDetil
' with the focused row's BUKTI value. Moving the focus in GridView1 calls RefreshGridDetil again.
' Both methods share the module-level sSQL, rsCMD and rsDA, and use CN_MULTI when
' Prompts.sCON_STRING is non-empty, otherwise CN. Double-click and Enter in the grid go through
' SimpleButton1, a timer shows or hides panelUtama, the link opens an entry form, and
' SimpleButton3 previews grdGrid for printing.
Imports BELREVEX
Imports MySql.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Partial Public Class frmPrompt
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents HyperLinkEdit1 As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents panelUtama As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtCari As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cboCari As DevExpress.XtraEditors.ComboBoxEdit
    ''' <summary>
    ''' The main result grid: RefreshGrid binds its DataSource, and its view GridView1 supplies the
    ''' BUKTI value and the column names used for filtering.
    ''' </summary>
    Public WithEvents grdGrid As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' Its page count is polled by Timer1_Tick to show or hide panelUtama.
    ''' </summary>
    Friend WithEvents XtraTabbedMdiManager1 As DevExpress.XtraTabbedMdi.XtraTabbedMdiManager
    ''' <summary>
    ''' The detail grids: RefreshGridDetil binds exactly one of them, picked by the kind of
    ''' transaction.
    ''' </summary>
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridControl4 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridControl3 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridControl5 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridControl6 As DevExpress.XtraGrid.GridControl

    Public Sub RefreshGrid(ByVal sWhere As String)
        RefreshGrid(sWhere, Nothing)
    End Sub
    Private Sub RefreshGrid(ByVal sWhere As String, ByVal sCari As String)
        Try
            ' A filter wraps the base query as derived table TABA so the condition can name its
            ' output columns; with sWhere "NAMA LIKE @cari" and sOrder {"BUKTI","TGL"} the text
            ' becomes "SELECT * FROM(query) TABA WHERE TABA.NAMA LIKE @cari ORDER BY
            ' TABA.BUKTI,TABA.TGL", and only the first name in sWhere gets the TABA prefix.
            If sWhere <> "" Then
                sSQL = "SELECT * FROM(" & Prompts.sQuery & ") TABA WHERE TABA." & sWhere
                ' ORDER BY is written only on the first pass, so an empty sOrder adds no clause,
                ' and a comma follows every entry but the last; if sOrder is Nothing, .Length
                ' throws and the Catch leaves the grid unchanged.
                For k As Integer = 0 To Prompts.sOrder.Length - 1
                    If (k = 0) Then sSQL += " ORDER BY "
                    sSQL += "TABA." & Prompts.sOrder(k)
                    If k <> Prompts.sOrder.Length - 1 Then sSQL += ","
                Next
            Else
                ' Without a filter the order columns go straight onto sQuery with no prefix, so
                ' sQuery must not end in its own ORDER BY or LIMIT clause.
                sSQL = Prompts.sQuery
                For k As Integer = 0 To Prompts.sOrder.Length - 1
                    If (k = 0) Then sSQL += " ORDER BY "
                    sSQL += Prompts.sOrder(k)
                    If k <> Prompts.sOrder.Length - 1 Then sSQL += ","
                Next
            End If
            ' sLimit is added word for word after the ordering, so it must be a complete clause
            ' such as "LIMIT 100".
            If Prompts.sLimit <> "" Then sSQL = sSQL & " " & Prompts.sLimit & vbCrLf
            ' A failed open of the other connection returns before any query runs, so the grid
            ' keeps its earlier rows.
            If Prompts.sCON_STRING <> "" Then
                If OpenDB_MULTI(Prompts.sCON_STRING) = False Then Exit Sub
            End If
            ' Lets waiting window messages run before the fill below blocks the UI thread.
            Application.DoEvents()
            ' The connection is chosen by the same sCON_STRING test as above, so CN_MULTI is used
            ' only after OpenDB_MULTI has been called.
            rsCMD = New MySql.Data.MySqlClient.MySqlCommand(sSQL, IIf(Prompts.sCON_STRING <> "", CN_MULTI, CN))
            rsCMD.CommandType = CommandType.Text
            ' @cari is bound as a parameter only when the caller gives a search value; the column
            ' name itself is part of the SQL text.
            If sCari IsNot Nothing Then rsCMD.Parameters.AddWithValue("@cari", sCari)
            rsDA = New MySql.Data.MySqlClient.MySqlDataAdapter(rsCMD)
            Dim dsTemp As New DataSet
            rsDA.Fill(dsTemp)

            ' Rebinding moves the focus in GridView1, and the focused row is the one read for
            ' BUKTI below.
            grdGrid.DataSource = dsTemp.Tables(0)
            ' For these kinds the result must have a BUKTI column; a Nothing value from the cell
            ' is turned into "" by RefreshGridDetil.
            Select Case Prompts.eJenisTrans
            Case eJTrans.FakturPembelian, eJTrans.ReturPembelian, eJTrans.FakturPenjualan, eJTrans.ReturPenjualan, _
            eJTrans.RefundPembelian, eJTrans.RefundPenjualan, eJTrans.Pembayaran, eJTrans.NotaDebet, eJTrans.Penerimaan, _
            eJTrans.NotaKredit, eJTrans.PersediaanBarang, eJTrans.TransferGudang, eJTrans.AdjustmentStock, eJTrans.FormService, _
            eJTrans.PengembalianService, eJTrans.GantiRetur, eJTrans.TerimaRetur, eJTrans.StockOpname, eJTrans.PenjualanRetail, _
            eJTrans.GantiRetur2, eJTrans.TerimaRetur2, eJTrans.PotongNota1, eJTrans.PotongNota2, eJTrans.ReturPembelian2, eJTrans.ReturPenjualan2, _
            eJTrans.TerimaUang, eJTrans.GantiUang, eJTrans.Logistik, eJTrans.Bundle
                RefreshGridDetil(CStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "BUKTI")))
            End Select
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RefreshGridDetil(ByVal sBukti As String)
        Try
            ' Makes sure the @bukti parameter always gets a non-Nothing value.
            sBukti = If(sBukti, "")
            Select Case Prompts.eJenisTrans
            Case eJTrans.FakturPembelian
                ' bHideHPP picks between the stored price columns and zero constants with the same
                ' names, so GridControl2 binds the same columns either way.
                sSQL = "SELECT NAMA,GD,QTY,SATUAN," & IIf(bHideHPP, "HARGA,NILAI_DISC,TOTAL", "0 AS HARGA,0 AS NILAI_DISC,0 AS TOTAL") & " FROM TBELIB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.FakturPenjualan
                sSQL = "SELECT NAMA,GD,QTY,SATUAN,HARGA,NILAI_DISC,TOTAL FROM TJUALB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.ReturPembelian
                sSQL = "SELECT NAMA,GD,QTY,SATUAN," & IIf(bHideHPP, "HARGA,NILAI_DISC,TOTAL", "0 AS HARGA,0 AS NILAI_DISC,0 AS TOTAL") & " FROM TRETURBELIB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.ReturPenjualan
                sSQL = "SELECT NAMA,GD,QTY,SATUAN,HARGA,NILAI_DISC,TOTAL FROM TRETURJUALB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.PersediaanBarang
                sSQL = "SELECT NAMA,GD,QTY,SATUAN," & IIf(bHideHPP, "HARGA,NILAI_DISC,TOTAL", "0 AS HARGA,0 AS NILAI_DISC,0 AS TOTAL") & " FROM TPERSEDIAANAWALB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.TransferGudang
                ' HARGA_TRF_GUDANG is read from MSYSTEM: "0" gives zero prices whatever bHideHPP
                ' holds, any other value falls back to the bHideHPP choice, and GD is always
                ' returned as ''.
                If GetFieldValue("MSYSTEM", "", "HARGA_TRF_GUDANG", "").ToString = "0" Then
                    sSQL = "SELECT NAMA,'' AS GD,QTY,SATUAN,0 AS HARGA,0 AS NILAI_DISC,0 AS TOTAL FROM TTRANSFERGUDANGB WHERE NO_NOTA=@bukti"
                Else
                    sSQL = "SELECT NAMA,'' AS GD,QTY,SATUAN," & IIf(bHideHPP, "HARGA,0 AS NILAI_DISC,TOTAL", "0 AS HARGA,0 AS NILAI_DISC,0 AS TOTAL") & " FROM TTRANSFERGUDANGB WHERE NO_NOTA=@bukti"
                End If
            Case eJTrans.Pembayaran
                ' The four payment kinds share one column set for GridControl3; the debit and
                ' credit notes put DK into BAYAR and a constant 0 into DISC to fit it.
                sSQL = "SELECT NAMA AS RELASI,NO_FAKTUR,TIPE_BAYAR,BAYAR,DISC FROM TPembayaranB WHERE VOUCHER=@bukti"
            Case eJTrans.Penerimaan
                sSQL = "SELECT NAMA AS RELASI,NO_FAKTUR,TIPE_BAYAR,BAYAR,DISC FROM TPenerimaanB WHERE VOUCHER=@bukti"
            Case eJTrans.NotaDebet
                sSQL = "SELECT NAMA AS RELASI,NO_FAKTUR,TIPE_BAYAR,DK AS BAYAR,0 AS DISC FROM TNotaDebetB WHERE VOUCHER=@bukti"
            Case eJTrans.NotaKredit
                sSQL = "SELECT NAMA AS RELASI,NO_FAKTUR,TIPE_BAYAR,DK AS BAYAR,0 AS DISC FROM TNotaKreditB WHERE VOUCHER=@bukti"
            Case eJTrans.TerimaRetur
                sSQL = "SELECT NAMA,GD,QTY,SATUAN," & IIf(bHideHPP, "HARGA,NILAI_DISC,TOTAL", "0 AS HARGA,0 AS NILAI_DISC,0 AS TOTAL") & " FROM TTERIMARETURB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.GantiRetur
                sSQL = "SELECT NAMA,GD,QTY,SATUAN,HARGA,NILAI_DISC,TOTAL FROM TGANTIRETURB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.RefundPembelian
                sSQL = "SELECT NAMA,QTY,SATUAN," & IIf(bHideHPP, "HARGA_LAMA,HARGA,TOTAL", "0 AS HARGA_LAMA,0 AS HARGA,0 AS TOTAL") & " FROM TREFUNDBELIB WHERE NO_NOTA=@bukti"
            Case eJTrans.RefundPenjualan
                sSQL = "SELECT NAMA,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL FROM TREFUNDJUALB WHERE NO_NOTA=@bukti"
            Case eJTrans.AdjustmentStock
                sSQL = "SELECT NAMA,GD,QTY,SATUAN,HARGA,0 AS NILAI_DISC,TOTAL FROM TADJUSTMENTSTOCKB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.StockOpname
                ' The stock count reuses the item column set by putting SN into SATUAN and zero
                ' into every number, so it can use GridControl2.
                sSQL = "SELECT NAMA,GD,0 AS QTY,SN AS SATUAN,0 AS HARGA,0 AS NILAI_DISC,0 AS TOTAL FROM TSTOCKOPNAMEB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.ReturPembelian2 ' RETUR BELI NO SN
                sSQL = "SELECT NAMA,GD,QTY,SATUAN," & IIf(bHideHPP, "HARGA,NILAI_DISC,TOTAL", "0 AS HARGA,0 AS NILAI_DISC,0 AS TOTAL") & " FROM TRETURBELI2B WHERE NO_FAKTUR=@bukti"
            Case eJTrans.ReturPenjualan2 ' RETUR JUAL NO SN
                sSQL = "SELECT NAMA,GD,QTY,SATUAN,HARGA,NILAI_DISC,TOTAL FROM TRETURJUAL2B WHERE NO_FAKTUR=@bukti"
            Case eJTrans.TerimaRetur2
                ' These two kinds return the same columns so they can share GridControl7.
                sSQL = "SELECT SN_RETUR AS IMEI_RETUR,NAMA_RETUR,HARGA_RETUR,KERUSAKAN,SN AS IMEI,NAMA,GD,HARGA FROM TTERIMARETUR2B WHERE NO_FAKTUR=@bukti"
            Case eJTrans.GantiRetur2
                sSQL = "SELECT SN_RETUR AS IMEI_RETUR,NAMA_RETUR,HARGA_RETUR,KERUSAKAN,SN AS IMEI,NAMA,GD,HARGA FROM TGANTIRETUR2B WHERE NO_FAKTUR=@bukti"
            Case eJTrans.TerimaUang
                ' TerimaUang, GantiUang and both PotongNota kinds return identical columns for
                ' GridControl8.
                sSQL = "SELECT SN,KERUSAKAN,NAMA,NO_RETUR,TGL_RETUR,REF_RETUR,NILAI_RETUR FROM TTERIMAUANGB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.GantiUang
                sSQL = "SELECT SN,KERUSAKAN,NAMA,NO_RETUR,TGL_RETUR,REF_RETUR,NILAI_RETUR FROM TGANTIUANGB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.PotongNota1
                sSQL = "SELECT SN,KERUSAKAN,NAMA,NO_RETUR,TGL_RETUR,REF_RETUR,NILAI_RETUR FROM TPOTONGNOTA1B WHERE NO_FAKTUR=@bukti"
            Case eJTrans.PotongNota2
                sSQL = "SELECT SN,KERUSAKAN,NAMA,NO_RETUR,TGL_RETUR,REF_RETUR,NILAI_RETUR FROM TPOTONGNOTA2B WHERE NO_FAKTUR=@bukti"
            Case eJTrans.PenjualanRetail
                ' The retail lines are matched on INV rather than NO_FAKTUR or NO_NOTA.
                sSQL = "SELECT SN,NAMA,HARGA,QTY,SATUAN,NILAI_DISC,TOTAL FROM TPOS2B WHERE INV=@bukti"
            Case eJTrans.FormService
                ' Both service kinds select every column, each into its own grid.
                sSQL = "SELECT * FROM TSERVICEB WHERE NO_ORDER=@bukti"
            Case eJTrans.PengembalianService
                sSQL = "SELECT * FROM TPENGEMBALIANSERVICEB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.Logistik
                ' MySQL CONCAT returns NULL if either part is NULL, so a row with KET_NAMA NULL
                ' shows no JENIS_BARANG.
                sSQL = "SELECT CONCAT(NAMA,' ',KET_NAMA) AS JENIS_BARANG,NTUJUAN,COLLI,KG,VOL,TARIF,JUMLAH FROM TLOGISTIKB WHERE NO_FAKTUR=@bukti"
            Case eJTrans.Bundle
                sSQL = "SELECT NAMA,BARCODE,QTY,SATUAN,HARGA,TOTAL FROM TBUNDLEB WHERE NO_FAKTUR=@bukti"
            End Select
            If Prompts.sCON_STRING <> "" Then
                If OpenDB_MULTI(Prompts.sCON_STRING) = False Then Exit Sub
            End If
            ' Both callers pass only kinds that have a case above, so sSQL has always been set for
            ' the current kind by this point.
            rsCMD = New MySql.Data.MySqlClient.MySqlCommand(sSQL, IIf(Prompts.sCON_STRING <> "", CN_MULTI, CN))
            rsCMD.CommandType = CommandType.Text
            rsCMD.Parameters.AddWithValue("@bukti", sBukti)
            rsDA = New MySql.Data.MySqlClient.MySqlDataAdapter(rsCMD)
            Dim dsTemp As New DataSet
            rsDA.Fill(dsTemp)

            ' Master binds nothing, and every item kind not listed, such as FakturPembelian or
            ' TransferGudang, falls to GridControl2.
            Select Case Prompts.eJenisTrans
                Case eJTrans.Master
                Case eJTrans.Pembayaran, eJTrans.NotaDebet, eJTrans.Penerimaan, eJTrans.NotaKredit
                    GridControl3.DataSource = dsTemp.Tables(0)
                Case eJTrans.RefundPembelian, eJTrans.RefundPenjualan
                    GridControl4.DataSource = dsTemp.Tables(0)
                Case eJTrans.PenjualanRetail
                    GridControl1.DataSource = dsTemp.Tables(0)
                Case eJTrans.PengembalianService
                    GridControl5.DataSource = dsTemp.Tables(0)
                Case eJTrans.FormService
                    GridControl6.DataSource = dsTemp.Tables(0)
                Case eJTrans.TerimaRetur2, eJTrans.GantiRetur2
                    GridControl7.DataSource = dsTemp.Tables(0)
                Case eJTrans.PotongNota1, eJTrans.PotongNota2, eJTrans.TerimaUang, eJTrans.GantiUang
                    GridControl8.DataSource = dsTemp.Tables(0)
                Case eJTrans.Logistik
                    GridControl9.DataSource = dsTemp.Tables(0)
                Case eJTrans.Bundle
                    GridControl10.DataSource = dsTemp.Tables(0)
                Case Else
                    GridControl2.DataSource = dsTemp.Tables(0)
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A double-click and Enter in the grid both go through SimpleButton1, so the picking logic is
    ''' kept in one handler.
    ''' </summary>
    Private Sub GridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.DoubleClick
        SimpleButton1.PerformClick()
    End Sub
    ''' <summary>
    ''' Filters on the grid column at cboCari.SelectedIndex, so the combo items must be in the same
    ''' order as GridView1.Columns. Text that holds % is used as the pattern as typed ("ab%" matches
    ''' a prefix), while other text is wrapped ("abc" becomes "%abc%" and matches anywhere).
    ''' </summary>
    Private Sub txtCari_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim sCari As String = txtCari.Text
            If txtCari.Text.Contains("%") Then
                RefreshGrid(GridView1.Columns.Item(cboCari.SelectedIndex).FieldName & " LIKE @cari", sCari)
            Else
                RefreshGrid(GridView1.Columns.Item(cboCari.SelectedIndex).FieldName & " LIKE @cari", "%" & sCari & "%")
            End If
            ' Puts the focus on the grid, so a second Enter there picks the row through
            ' SimpleButton1.
            GridView1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the detail grid for the new row, using the same list of kinds as RefreshGrid.
    ''' </summary>
    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        Select Case Prompts.eJenisTrans
        Case eJTrans.FakturPembelian, eJTrans.ReturPembelian, eJTrans.FakturPenjualan, eJTrans.ReturPenjualan, _
        eJTrans.RefundPembelian, eJTrans.RefundPenjualan, eJTrans.Pembayaran, eJTrans.NotaDebet, eJTrans.Penerimaan, _
        eJTrans.NotaKredit, eJTrans.PersediaanBarang, eJTrans.TransferGudang, eJTrans.AdjustmentStock, eJTrans.FormService, _
        eJTrans.PengembalianService, eJTrans.GantiRetur, eJTrans.TerimaRetur, eJTrans.StockOpname, eJTrans.PenjualanRetail, _
        eJTrans.GantiRetur2, eJTrans.TerimaRetur2, eJTrans.PotongNota1, eJTrans.PotongNota2, eJTrans.ReturPembelian2, eJTrans.ReturPenjualan2, _
        eJTrans.TerimaUang, eJTrans.GantiUang, eJTrans.Logistik, eJTrans.Bundle
            RefreshGridDetil(CStr(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "BUKTI")))
        End Select
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Enter in the column list moves on to the search box, so the user can choose a column and
    ''' type the search without the mouse.
    ''' </summary>
    Private Sub cboCari_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtCari.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Marking every key press as handled stops any typing into the combo, so it changes only by
    ''' picking from the list.
    ''' </summary>
    Private Sub cboCari_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCari.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Polls the MDI pages: panelUtama is hidden while any tab is open and shown again when none
    ''' are open.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If XtraTabbedMdiManager1.Pages.Count > 0 Then
            panelUtama.Visible = False
        Else
            panelUtama.Visible = True
        End If
    End Sub

    Private Sub HyperLinkEdit1_OpenLink(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles HyperLinkEdit1.OpenLink
        showMasterForm()
    End Sub
    ''' <summary>
    ''' Opens the entry form for Prompts.eMaster as an MDI child of this form and starts a new
    ''' record after Show; WILAYAH, and any value not listed, does nothing.
    ''' </summary>
    Private Sub showMasterForm()
        Select Case Prompts.eMaster
            Case enumMaster.SUPPLIER
                frmPromptSupplier.MdiParent = Me
                frmPromptSupplier.Show()
                frmPromptSupplier.tambah()
            Case enumMaster.PELANGGAN
                frmPromptPelanggan.MdiParent = Me
                frmPromptPelanggan.Show()
                frmPromptPelanggan.Tambah()
            Case enumMaster.SALESMAN
                frmPromptSalesman.MdiParent = Me
                frmPromptSalesman.Show()
                frmPromptSalesman.Tambah()
            Case enumMaster.GUDANG
                frmPromptGudang.MdiParent = Me
                frmPromptGudang.Show()
                frmPromptGudang.Tambah()
            Case enumMaster.TIPEBAYAR
                frmPromptTipeBayar.MdiParent = Me
                frmPromptTipeBayar.Show()
                frmPromptTipeBayar.Tambah()
            Case enumMaster.WILAYAH
        End Select
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub frmPrompt_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centers the form again after each resize; with a screenWidth of 1366 and a width of 800,
        ' Left is 683 - 400 = 283.
        Me.Left = CInt(screenWidth / 2 - Me.Width / 2)
        Me.Top = CInt(screenHeight / 2 - Me.Height / 2)
    End Sub

    ''' <summary>
    ''' Builds a print preview of grdGrid with the form caption as the page header.
    ''' </summary>
    Private Sub SimpleButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        Dim ps As New DevExpress.XtraPrinting.PrintingSystem
        Dim link As New DevExpress.XtraPrinting.PrintableComponentLink(ps)
        ' The header/footer property is typed loosely, so it is cast to PageHeaderFooter to reach
        ' the header content.
        Dim phf As DevExpress.XtraPrinting.PageHeaderFooter = TryCast(link.PageHeaderFooter, DevExpress.XtraPrinting.PageHeaderFooter)
        ps.Links.Add(link)
        ps.ShowMarginsWarning = False
        link.Component = Me.grdGrid
        phf.Header.Content.Clear()
        ' The three strings fill the left, center and right header slots, so the caption is
        ' centered and the sides are empty.
        phf.Header.Content.AddRange(New String() {"", Me.Text, ""})
        phf.Header.Font = New Font("Tahoma", 16, FontStyle.Regular)
        link.Margins.Left = 20
        link.Margins.Right = 20
        link.Margins.Top = 60
        link.Margins.Bottom = 20
        ' The document must be built from the component before the preview is shown.
        link.CreateDocument()
        link.ShowPreview()
    End Sub

    Private Sub txtCari_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCari.EditValueChanged

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click

    End Sub
End Class
