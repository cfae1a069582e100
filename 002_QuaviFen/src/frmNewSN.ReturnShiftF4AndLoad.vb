' Bulk-saves the serials gathered in IMEITEMP into purchase-return documents, handles the form's
' function keys, and sets up the form when it loads. Each ShiftF4 routine walks the unsaved
' serials one by one. For each serial it finds or creates the document line for its item and
' warehouse, stores the serial row and stamps STATUS_SN, then recounts line quantities and stock.
' It finishes by asking the parent return form to refresh its grid, totals and supplier credit,
' while frmProgress counts down the remaining rows. Load chooses the visible tab pages, buttons
' and grid columns from sn_Form and bCtrl_F4, then fills the grid through RefreshGrid.
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Saves serials to a Retur Pembelian document. With CheckEdit1 ticked it runs in rebuild mode:
    ''' every TRETURBELIB line of the document is deleted, lines are recreated from the TRETURBELIC
    ''' rows already stored, and those rows are pointed at the new lines. Otherwise it adds only the
    ''' session's IMEITEMP serials that TRETURBELIC does not yet hold.
    ''' </summary>
    Private Sub ReturBeliShiftF4()
        Dim sNoFaktur As String = SqlText(txtNoFaktur.Text)
        If CheckEdit1.Checked Then
            ExecuteSQL("DELETE FROM TRETURBELIB WHERE NO_FAKTUR='" & sNoFaktur & "' ")
            sSQL = "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,'' AS GD,RECNUM " & _
                    "FROM TRETURBELIC WHERE NO_FAKTUR='" & sNoFaktur & "' "
        Else
            ' The LEFT JOIN combined with WHERE B.SN IS NULL keeps only session serials that are
            ' absent from TRETURBELIC. A second run therefore adds nothing for serials already
            ' saved.
            sSQL = "SELECT A.SN,A.KLP,A.KODE,A.GD FROM(SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & sNoFaktur & "') AS A " & _
            "LEFT JOIN (SELECT NO_FAKTUR,SN FROM TRETURBELIC WHERE NO_FAKTUR='" & sNoFaktur & "') AS B " & _
            "ON A.SN=B.SN WHERE B.SN IS NULL"
        End If
        Dim dsIMEI As New DataSet
        dsIMEI = GetDataSet("IMEITEMP", sSQL)
        ' With no rows the progress window is skipped, but the parent refresh at the end still
        ' runs.
        If dsIMEI.Tables("IMEITEMP").Rows.Count > 0 Then
            frmProgress.Show(Me)
            frmProgress.Text = "Simpan IMEI"
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = dsIMEI.Tables("IMEITEMP").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0

            For i As Integer = 0 To dsIMEI.Tables("IMEITEMP").Rows.Count - 1
                'end simpan detil
                Dim snSN As String = dsIMEI.Tables("IMEITEMP").Rows(i).Item("SN").ToString
                Dim snKlpBrg As String = dsIMEI.Tables("IMEITEMP").Rows(i).Item("KLP").ToString
                Dim snKodeBrg As String = dsIMEI.Tables("IMEITEMP").Rows(i).Item("KODE").ToString
                Dim snGD As String = dsIMEI.Tables("IMEITEMP").Rows(i).Item("GD").ToString
                ' The serial's last purchase price becomes HARGA on a newly created line and on
                ' the serial's STATUS_SN row.
                Dim sHargaBeliImei As Double = GetHargaBeliImeiTerakhir(snSN)
                Dim snNamaBrg As String = ""
                ' In rebuild mode the stored rows come with an empty GD, so the warehouse is taken
                ' from STATUS_SN instead.
                If CheckEdit1.Checked = True Then
                    snGD = GetFieldValue("STATUS_SN", "SN='" & snSN & "'", "GD", "").ToString
                End If

                ' Lines are keyed by document, item and warehouse. Two serials of the same item
                ' held in different warehouses therefore end up on separate lines.
                If Not bValidFieldValue("TRETURBELIB", "NO_FAKTUR='" & sNoFaktur & "' AND KLP='" & snKlpBrg & "' AND KODE='" & snKodeBrg & "' AND GD='" & snGD & "' ") Then
                    Dim nINPOS As String = GetINPOS(snKLP & "." & snKode)
                    Dim dsTempData As New DataSet
                    ' GET_SHIFTF4() supplies a value that is saved in ID_F4 on the new line. That
                    ' value is then used to look up the new row's RECNUM.
                    dsTempData = GetDataSet("F4", "SELECT GET_SHIFTF4()")
                    Dim nIDF4 As Double = dsTempData.Tables("F4").Rows(0).Item(0)
                    'bila sum(stock_inbrg>0),masukkan stock yang ada ke tabel TRETURBELIB
                    sSQL = "INSERT INTO TRETURBELIB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS,ID_F4)"
                    sSQL = sSQL & "VALUES ('" & sNoFaktur & "','" & snKlpBrg & "','" & snKodeBrg & "',1,'" & GetFieldValue("MBARANG", "KLP='" & snKlpBrg & "' AND KODE='" & snKodeBrg & "'", "NAMA", "").ToString & "','" & snGD & "',"
                    ' The line is created with QTY 0. Its real quantity is filled in by the
                    ' recount after the loop.
                    sSQL = sSQL & "0,'" & GetFieldValue("MBARANG", "KLP='" & snKlpBrg & "' AND KODE='" & snKodeBrg & "'", "SATUAN", "").ToString & "',0,0," & sHargaBeliImei & ",0,'" & GetINPOS(snKlpBrg & "." & snKodeBrg) & "','" & nIDF4 & "')"
                    ExecuteSQL(sSQL)
                    sRecnuMBARANG = GetFieldValue("TRETURBELIB", "ID_F4='" & nIDF4 & "'", "RECNUM", "").ToString
                Else
                    sRecnuMBARANG = GetFieldValue("TRETURBELIB", "NO_FAKTUR='" & sNoFaktur & "' AND KLP='" & snKlpBrg & "' AND KODE='" & snKodeBrg & "' AND GD='" & snGD & "' ", "RECNUM", "").ToString
                End If
                ' Rebuild mode only re-points existing serial rows to the recreated line. Normal
                ' mode inserts the serial row and marks STATUS_SN with MK='K' and JFORM 'A',
                ' together with the document's date, reference, supplier and warehouse.
                If CheckEdit1.Checked Then
                    sSQL = "UPDATE TRETURBELIC SET RECNUM_BARANG='" & sRecnuMBARANG & "' WHERE NO_FAKTUR='" & sNoFaktur & "' AND SN='" & snSN & "'"
                    ExecuteSQL(sSQL)
                Else
                    Dim nINPOS As String = GetINPOS(snSN)
                    sSQL = "INSERT INTO TRETURBELIC(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS) " & vbCrLf
                    sSQL = sSQL & "VALUES ('" & CInt(sRecnuMBARANG) & "','" & sNoFaktur & "','" & snKlpBrg & "','" & snKodeBrg & "','" & snSN & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & nINPOS & "')"
                    ExecuteSQL(sSQL)
                    sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & nINPOS & "',JFORM='A',NFORM='Retur Pembelian',BUKTI='" & sNoFaktur & "',REF='" & SqlText(frmReturPembelian.txtRef.Text) & "',"
                    sSQL = sSQL & "TGL='" & frmReturPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(frmReturPembelian.txtSupp.Text) & "',NRELASI='" & SqlText(frmReturPembelian.txtNamaSupp.Text) & "',GD='" & snGD & "',NGD='" & GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString & "',"
                    sSQL = sSQL & "GD2='',NGD2='',HARGA=" & sHargaBeliImei & ",KET='" & SqlText(frmReturPembelian.txtKet.Text) & "' WHERE SN='" & snSN & "' "
                    ExecuteSQL(sSQL)
                End If
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                ' The label counts down: with 5 rows it shows 4 after the first row and 0 after
                ' the last. snNamaBrg is never filled in this routine, so only the number appears.
                frmProgress.lblInfo.Text = (dsIMEI.Tables("IMEITEMP").Rows.Count - 1 - i).ToString & ". " & snNamaBrg
                frmProgress.lblInfo.Update()
                'end simpan info statusSN
            Next
            ' Once all serials are in, every line of the document gets QTY set to its count of
            ' TRETURBELIC rows, and sp_HitungStock runs for its item. This covers both the lines
            ' recreated in rebuild mode and lines that already existed.
            Dim dsRetur As New DataSet
            sSQL = "SELECT KLP,KODE,NAMA,RECNUM FROM TRETURBELIB WHERE NO_FAKTUR='" & sNoFaktur & "' "
            dsRetur = GetDataSet("TRETURBELIB", sSQL)
            If dsRetur.Tables("TRETURBELIB").Rows.Count > 0 Then
                For j As Integer = 0 To dsRetur.Tables("TRETURBELIB").Rows.Count - 1
                    Dim dsJum As New DataSet
                    Dim strJum As String
                    strJum = "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TRETURBELIC WHERE NO_FAKTUR='" & sNoFaktur & "' AND RECNUM_BARANG='" & dsRetur.Tables("TRETURBELIB").Rows(j).Item("RECNUM").ToString & "'"
                    dsJum = GetDataSet("TRETURBELIC", strJum)
                    Dim dblJumlah As Double = dsJum.Tables("TRETURBELIC").Rows(0).Item("QTY")
                    sSQL = "UPDATE TRETURBELIB SET QTY=" & dblJumlah & " WHERE RECNUM='" & dsRetur.Tables("TRETURBELIB").Rows(j).Item("RECNUM").ToString & "'"
                    ExecuteSQL(sSQL)
                    'Update Hitung Stock
                    sSQL = "CALL sp_HitungStock('" & sToko & "','" & dsRetur.Tables("TRETURBELIB").Rows(j).Item("KLP").ToString & "','" & dsRetur.Tables("TRETURBELIB").Rows(j).Item("KODE").ToString & "')"
                    ExecuteSQL(sSQL)
                Next
            End If
            frmProgress.Close()
        End If
        ' These three calls run whether or not any serial was processed.
        frmReturPembelian.RefreshGrid(txtNoFaktur.Text, "")
        frmReturPembelian.HitungTotal()
        UpdateBatasKreditSupplier(frmReturPembelian.txtSupp.Text)
    End Sub

    ''' <summary>
    ''' Variant for the second return form, without a rebuild mode. It adds unsaved session serials
    ''' to TRETURBELI2B and TRETURBELI2C, and recounts the affected line after each serial rather
    ''' than once at the end.
    ''' </summary>
    Private Sub ReturBeli2ShiftF4()
        Dim sNoFaktur As String = SqlText(txtNoFaktur.Text)
        sSQL = "SELECT A.SN,A.KLP,A.KODE,A.GD FROM(SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & sNoFaktur & "') AS A " & _
               "LEFT JOIN (SELECT NO_FAKTUR,SN FROM TRETURBELI2C WHERE NO_FAKTUR='" & sNoFaktur & "') AS B " & _
               "ON A.SN=B.SN WHERE B.SN IS NULL"
        Dim dsIMEI As New DataSet
        dsIMEI = GetDataSet("IMEITEMP", sSQL)
        If dsIMEI.Tables("IMEITEMP").Rows.Count > 0 Then
            frmProgress.Show(Me)
            frmProgress.Text = "Simpan IMEI"
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = dsIMEI.Tables("IMEITEMP").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0

            For i As Integer = 0 To dsIMEI.Tables("IMEITEMP").Rows.Count - 1
                'end simpan detil
                Dim snSN As String = dsIMEI.Tables("IMEITEMP").Rows(i).Item("SN").ToString
                Dim snKlpBrg As String = dsIMEI.Tables("IMEITEMP").Rows(i).Item("KLP").ToString
                Dim snKodeBrg As String = dsIMEI.Tables("IMEITEMP").Rows(i).Item("KODE").ToString
                Dim snGD As String = dsIMEI.Tables("IMEITEMP").Rows(i).Item("GD").ToString
                Dim sHargaBeliImei As Double = GetHargaBeliImeiTerakhir(snSN)
                Dim snNamaBrg As String = ""

                If Not bValidFieldValue("TRETURBELI2B", "NO_FAKTUR='" & sNoFaktur & "' AND KLP='" & snKlpBrg & "' AND KODE='" & snKodeBrg & "' AND GD='" & snGD & "' ") Then
                    Dim nINPOS As String = GetINPOS(snKLP & "." & snKode)
                    'bila sum(stock_inbrg>0),masukkan stock yang ada ke tabel TRETURBELIB
                    sSQL = "INSERT INTO TRETURBELI2B(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)"
                    sSQL = sSQL & "VALUES ('" & sNoFaktur & "','" & snKlpBrg & "','" & snKodeBrg & "',1,'" & GetFieldValue("MBARANG", "KLP='" & snKlpBrg & "' AND KODE='" & snKodeBrg & "'", "NAMA", "").ToString & "','" & snGD & "',"
                    sSQL = sSQL & "0,'" & GetFieldValue("MBARANG", "KLP='" & snKlpBrg & "' AND KODE='" & snKodeBrg & "'", "SATUAN", "").ToString & "',0,0," & sHargaBeliImei & ",0,'" & GetINPOS(snKlpBrg & "." & snKodeBrg) & "')"
                    ExecuteSQL(sSQL)

                    ' After the insert, the parent grid is refreshed and the new line is taken to
                    ' be the highest RECNUM for this document and item. The warehouse is not part
                    ' of that lookup.
                    frmReturPembelian2.RefreshGrid(txtNoFaktur.Text, "")
                    sRecnuMBARANG = GetFieldValue("TRETURBELI2B", "NO_FAKTUR='" & sNoFaktur & "' AND KLP='" & snKlpBrg & "' AND KODE='" & snKodeBrg & "' ", "MAX(RECNUM)", "").ToString
                Else
                    sRecnuMBARANG = GetFieldValue("TRETURBELI2B", "NO_FAKTUR='" & sNoFaktur & "' AND KLP='" & snKlpBrg & "' AND KODE='" & snKodeBrg & "' AND GD='" & snGD & "' ", "RECNUM", "").ToString
                End If

                ' Each serial gets its own row in TRETURBELI2C under that line. Its STATUS_SN row
                ' is marked MK='K' with JFORM 'A2', using the last purchase price as HARGA.
                Dim nINPOS_ As String = GetINPOS(snSN)
                sSQL = "INSERT INTO TRETURBELI2C(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS) " & vbCrLf
                sSQL = sSQL & "VALUES ('" & CInt(sRecnuMBARANG) & "','" & sNoFaktur & "','" & snKlpBrg & "','" & snKodeBrg & "','" & snSN & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & nINPOS_ & "')"
                ExecuteSQL(sSQL)

                'Update tabel STATUS_SN
                sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & nINPOS_ & "',JFORM='A2',NFORM='Retur Pembelian 2',BUKTI='" & sNoFaktur & "',REF='" & SqlText(frmReturPembelian2.txtRef.Text) & "',"
                sSQL = sSQL & "TGL='" & frmReturPembelian2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(frmReturPembelian2.txtSupp.Text) & "',NRELASI='" & SqlText(frmReturPembelian2.txtNamaSupp.Text) & "',GD='" & snGD & "',NGD='" & GetFieldValue("MGUDANG", "KODE='" & snGD & "'", "NAMA", "").ToString & "',"
                sSQL = sSQL & "GD2='',NGD2='',HARGA=" & sHargaBeliImei & ",KET='" & SqlText(frmReturPembelian2.txtKet.Text) & "' WHERE SN='" & snSN & "' "
                ExecuteSQL(sSQL)
                Dim dsRetur As New DataSet
                ' Only the line matching this serial's item and warehouse is recounted, so its QTY
                ' keeps pace with the serial just added. The line's NAMA is passed to the progress
                ' label.
                sSQL = "SELECT KLP,KODE,NAMA,RECNUM FROM TRETURBELI2B WHERE NO_FAKTUR='" & sNoFaktur & "' AND KLP='" & snKlpBrg & "' AND KODE='" & snKodeBrg & "' AND GD='" & snGD & "'"
                dsRetur = GetDataSet("TRETURBELI2B", sSQL)
                If dsRetur.Tables("TRETURBELI2B").Rows.Count > 0 Then
                    For j As Integer = 0 To dsRetur.Tables("TRETURBELI2B").Rows.Count - 1
                        Dim dsJum As New DataSet
                        dsJum = GetDataSet("TRETURBELI2C", "SELECT IFNULL(COUNT(SN),0) AS QTY FROM TRETURBELI2C WHERE RECNUM_BARANG='" & dsRetur.Tables("TRETURBELI2B").Rows(j).Item("RECNUM").ToString & "'")
                        Dim dblJumlah As Double = dsJum.Tables("TRETURBELI2C").Rows(0).Item("QTY")
                        sSQL = "UPDATE TRETURBELI2B SET QTY=" & dblJumlah & " WHERE RECNUM='" & dsRetur.Tables("TRETURBELI2B").Rows(j).Item("RECNUM").ToString & "'"
                        ExecuteSQL(sSQL)
                        'Update Hitung Stock
                        sSQL = "CALL sp_HitungStock('" & sToko & "','" & dsRetur.Tables("TRETURBELI2B").Rows(j).Item("KLP").ToString & "','" & dsRetur.Tables("TRETURBELI2B").Rows(j).Item("KODE").ToString & "')"
                        ExecuteSQL(sSQL)
                        snNamaBrg = dsRetur.Tables("TRETURBELI2B").Rows(j).Item("NAMA").ToString
                    Next
                End If
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
                frmProgress.lblInfo.Text = (dsIMEI.Tables("IMEITEMP").Rows.Count - 1 - i).ToString & ". " & snNamaBrg
                frmProgress.lblInfo.Update()
                'end simpan info statusSN
            Next


            frmProgress.Close()
        End If
        ' The final refresh runs whether or not any serial was processed: UpdateGridReturBeli2
        ' comes first, then the parent's grid, totals and supplier credit.
        UpdateGridReturBeli2()
        frmReturPembelian2.RefreshGrid(txtNoFaktur.Text, "")
        frmReturPembelian2.HitungTotal()
        UpdateBatasKreditSupplier(frmReturPembelian2.txtSupp.Text)
    End Sub

    ''' <summary>
    ''' Function keys: Esc closes the form, F1 presses cmdPrompt, and F3 jumps to the search box. F4
    ''' returns to the first tab and the serial box. F5, F6, F7 and F9 switch to tab pages 0, 1, 3
    ''' and 4. Other keys are ignored here.
    ''' </summary>
    Private Sub frmNewSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F1 Then
            cmdPrompt.PerformClick()
        ElseIf e.KeyCode = Keys.F3 Then
            txtCariSN.Focus()
            txtCariSN.Focus()
            ' Both boxes select their whole text on focus, so typing replaces the previous value.
            txtCariSN.SelectionStart = 0
            txtCariSN.SelectionLength = txtCariSN.Text.Length
        ElseIf e.KeyCode = Keys.F4 Then
            XtraTabControl1.SelectedTabPageIndex = 0
            txtSerial.Focus()
            txtSerial.Focus()
            txtSerial.SelectionStart = 0
            txtSerial.SelectionLength = txtSerial.Text.Length
        ElseIf e.KeyCode = Keys.F5 Then 'edit penjualan
            XtraTabControl1.SelectedTabPageIndex = 0
        ElseIf e.KeyCode = Keys.F6 Then 'retur penjualan
            XtraTabControl1.SelectedTabPageIndex = 1
        ElseIf e.KeyCode = Keys.F7 Then 'transfer gudang
            XtraTabControl1.SelectedTabPageIndex = 3
        ElseIf e.KeyCode = Keys.F9 Then 'refund beli
            XtraTabControl1.SelectedTabPageIndex = 4
        End If
    End Sub

    Private Sub frmNewSN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdClose.ImageList = frmUtama.ToolbarImageList2
        cmdClose.ImageIndex = 7
        cmdDelete.ImageList = frmUtama.ToolbarImageList2
        cmdDelete.ImageIndex = 3
        cmdOK.ImageList = frmUtama.ToolbarImageList2
        cmdOK.ImageIndex = 6

        ' bOtorisasiF4 is reset to False each time the form opens, so its value never carries over
        ' from an earlier use.
        bOtorisasiF4 = False
        txtKlp.Text = snKLP
        txtKode.Text = snKode
        XtraTabControl1.SelectedTabPageIndex = 0
        Select Case sn_Form
            ' Page 2 is visible only for TBELI, TBELIC, TTERIMACABANG, TRETUR_JUAL_MODIF,
            ' TPRODUKSI and TPRODUKSI_DETIL. Each following Select sets one more control from
            ' sn_Form in the same way.
            Case sForm.TBELI, sForm.TBELIC, sForm.TTERIMACABANG, sForm.TRETUR_JUAL_MODIF, sForm.TPRODUKSI, sForm.TPRODUKSI_DETIL
                XtraTabPage2.PageVisible = True
            Case Else
                XtraTabPage2.PageVisible = False
        End Select

        Select Case sn_Form
            Case sForm.TREFUNDBELIC
                XtraTabPage3.PageVisible = True
            Case Else
                XtraTabPage3.PageVisible = False
        End Select

        Select Case sn_Form
            ' Page 4 uses the same list as page 2, minus the two production forms and plus
            ' TTRANSFERGUDANGC.
            Case sForm.TBELI, sForm.TBELIC, sForm.TTERIMACABANG, sForm.TRETUR_JUAL_MODIF, sForm.TTRANSFERGUDANGC
                XtraTabPage4.PageVisible = True
            Case Else
                XtraTabPage4.PageVisible = False
        End Select

        Select Case sn_Form
            ' Page 5 shows only for TJUALC outside bCtrl_F4.
            Case sForm.TJUALC
                If bCtrl_F4 = True Then
                    XtraTabPage5.PageVisible = False
                Else
                    XtraTabPage5.PageVisible = True
                End If
            Case Else
                XtraTabPage5.PageVisible = False
        End Select

        Select Case sn_Form
            ' Page 6 shows for every form except TRETURBELIC in bCtrl_F4 mode.
            Case sForm.TRETURBELIC
                If bCtrl_F4 = True Then
                    XtraTabPage6.PageVisible = False
                Else
                    XtraTabPage6.PageVisible = True
                End If
            Case Else
                XtraTabPage6.PageVisible = True
        End Select

        Select Case sn_Form
            Case sForm.TBELI, sForm.TBELIC, sForm.TTERIMACABANG
                cmdPrompt.Enabled = False
            Case Else
                cmdPrompt.Enabled = True
        End Select

        chkBedaBarang.Visible = False

        'Sembunyikan kolom tertentu di grid
        GridView1.Columns.Item("GANTI_BARANG").Visible = False
        ' The width of 350 set here is replaced in both branches of the next Select, by 150 or by
        ' 360.
        GridView1.Columns.Item("SN").Width = 350

        Select Case sn_Form
            Case sForm.TKERUSAKAN, sForm.TKERUSAKAN2
                ' For TKERUSAKAN and TKERUSAKAN2, the panel grows to 176 and the three buttons
                ' drop to 183 so they stay below it. The SN column narrows to 150 to make room for
                ' the visible KERUSAKAN column. Other forms use a panel of 67, buttons at 73 and a
                ' 360-wide SN column, with KERUSAKAN hidden.
                PanelControl2.Height = 176
                cmdDelete.Location = New System.Drawing.Point(cmdDelete.Location.X, 183)
                cmdOK.Location = New System.Drawing.Point(cmdOK.Location.X, 183)
                cmdClose.Location = New System.Drawing.Point(cmdClose.Location.X, 183)
                GridView1.Columns.Item("SN").Width = 150
                GridView1.Columns.Item("KERUSAKAN").Width = 210
                GridView1.Columns.Item("KERUSAKAN").Visible = True
            Case Else
                PanelControl2.Height = 67
                cmdDelete.Location = New System.Drawing.Point(cmdDelete.Location.X, 73)
                cmdOK.Location = New System.Drawing.Point(cmdOK.Location.X, 73)
                cmdClose.Location = New System.Drawing.Point(cmdClose.Location.X, 73)
                GridView1.Columns.Item("SN").Width = 360
                GridView1.Columns.Item("KERUSAKAN").Visible = False
        End Select

        ' The grid is filled with no search filter before the F4 controls are set up.
        RefreshGrid(False)
        ' In bCtrl_F4 mode SimpleButton3 is disabled, and CheckEdit1 is shown with its label.
        ' CheckEdit1 always opens unchecked, so ReturBeliShiftF4 adds new serials unless the user
        ' ticks it to switch to rebuild mode.
        If bCtrl_F4 = True Then
            SimpleButton3.Enabled = False

            CheckEdit1.Visible = True
            CheckEdit1.Checked = False
            LabelControl26.Visible = True

        Else
            SimpleButton3.Enabled = True

            CheckEdit1.Visible = False
            CheckEdit1.Checked = False
            LabelControl26.Visible = False

        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
