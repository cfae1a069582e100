' Handles the item rows of a purchase-refund request and its printing. Items are picked through
' PromptBRG (lookup button or F1), which fills the grid's new row. GridView1_ValidateRow checks
' each row. GridView1_RowUpdated then writes it through SaveGridData, stamps INPOS, opens the
' serial-number dialog for tracked items and calls SimpanData. The flags bPromptGrid and bEscGrid
' are shared with ValidateRow to skip its checks. The two print buttons fill report field arrays
' and call ShowReportRibbon, and one of them adds a per-item serial listing.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmPengajuanRefundBeli
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Kode Grid Untuk FAKTUR"

#Region "Untuk pencarian kode (Tombol Enter)"
#End Region

    ''' <summary>
    ''' Validates a grid row before it is accepted. The header must already exist in
    ''' TPENGAJUANREFUNDBELIA for the current note, otherwise the edit is cancelled.
    ''' </summary>
    Private Sub GridView1_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles GridView1.ValidateRow
        If bValidFieldValue("TPENGAJUANREFUNDBELIA", "NO_NOTA='" & SqlEsc(txtNota.Text) & "'") = False Then
            '----------------------------------------------------------------Cara II
            MsgBox("Bila menggunakan mouse, klik simpan dahulu untuk menyimpan header sebelum input barang",
                           MsgBoxStyle.Exclamation, "Perhatian")
            e.Valid = False
            GridView1.CancelUpdateCurrentRow()
            Exit Sub
        End If

        Dim GridView As DevExpress.XtraGrid.Views.Base.ColumnView = CType(sender, DevExpress.XtraGrid.Views.Base.ColumnView)
        ' A pending Esc or a prompt-driven fill (flags set elsewhere, and by PromptBRG) clears its
        ' flag and rejects this validation pass without running the item checks.
        If bEscGrid = True Then
            bEscGrid = False
            e.Valid = False
            Exit Sub
        End If

        If bPromptGrid = True Then
            bPromptGrid = False
            e.Valid = False
            Exit Sub
        End If

        ' Each check runs only when a column with that field name exists in GridView1.
        For Each column As DevExpress.XtraGrid.Columns.GridColumn In GridView1.Columns
            If column.FieldName = "NAMA" Then
                If IsDBNull(GridView.GetRowCellValue(e.RowHandle, "NAMA")) _
                    Or GridView.GetRowCellValue(e.RowHandle, "NAMA").ToString() = "" Then
                    e.Valid = False
                    MsgBox("Barang tidak boleh kosong.", MsgBoxStyle.Information, "Message")
                    GridView1.FocusedColumn = GridView1.Columns("NAMA")
                    Exit Sub
                End If

            End If

            ' Quantity is forced to at least 1 and then to 0 for serial-tracked items. For
            ' example, an untracked QTY 0 becomes 1, while a tracked QTY 3 becomes 0.
            If column.FieldName = "QTY" Then
                If IsDBNull(GridView.GetRowCellValue(e.RowHandle, "QTY")) _
                    OrElse CDbl(GridView.GetRowCellValue(e.RowHandle, "QTY").ToString()) < 1 Then
                    GridView.SetRowCellValue(e.RowHandle, "QTY", 1)
                End If

                If GridView.GetRowCellValue(e.RowHandle, "TRACKING").ToString() = "1" Then
                    ' kalau pakai serial nmbr 
                    GridView.SetRowCellValue(e.RowHandle, "QTY", 0)
                End If

            End If
        Next
        ' The footer total is recomputed only after a row passes every check.
        HitTotalGrid()

    End Sub

    ''' <summary>
    ''' Runs after a row is committed: saves it, then branches on serial tracking. Row values are
    ''' read from the focused row before SaveGridData, because that call reloads the grid.
    ''' </summary>
    Private Sub GridView1_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        ' membuat serial number

        Dim bNewBarang As Boolean = GridView1.IsNewItemRow(e.RowHandle)
        Dim sKLP As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString()
        Dim sKODE As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString()
        Dim sGudang As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString()

        Dim dQty As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "QTY"))
        Dim sIs_SN As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString()
        Dim dTotal As Double = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TOTAL"))
        Dim sNAMA As String = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString()
        ' These values are copied into the form-level sn fields for the current item.
        snHarga = CDbl(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA"))
        snNota = txtNota.Text
        snKLP = sKLP
        snKode = sKODE
        snGD = sGudang
        Dim dOldQty As Double = 0
        If Not bNewBarang Then
            dOldQty = CDbl(GetFieldValue("TPENGAJUANREFUNDBELIB", "NO_NOTA='" & SqlEsc(txtNota.Text) & "' AND KLP='" & SqlEsc(sKLP) & "' AND KODE='" & SqlEsc(sKODE) & "'", "QTY", ""))
        End If

        ' If the save fails, nothing after this runs: no INPOS, serial dialog or SimpanData.
        If SaveGridData() = False Then
            Exit Sub
        End If
        ' After the grid is reloaded, RECNUM is read from the row at index RowCount - 2. It is
        ' used to address the saved detail record.
        Dim SRecnumB As String = GridView1.GetRowCellValue(GridView1.RowCount - 2, "RECNUM").ToString()
        If bNewBarang Then
            ExecuteSQL("UPDATE TPENGAJUANREFUNDBELIB SET INPOS='" & SqlEsc(GetINPOS(sKLP & "." & sKODE)) & "' WHERE RECNUM='" & SqlEsc(SRecnumB) & "'")
        End If
        With GridView1
            ' Tracked items get the serial-number dialog, which is bound to table
            ' TPENGAJUANREFUNDBELIC, but only when the row is new. Untracked items update the
            ' supplier's credit limit instead.
            If sIs_SN = "1" Then
                If bNewBarang Then
                    frmNewSN.Refresh()
                    frmNewSN.sRecnuMBARANG = SRecnumB
                    frmNewSN.Text = "Serial Number - Pengajuan Refund Beli"
                    frmNewSN.sn_Form = frmNewSN.sForm.TPENGAJUANREFUNDBELIC
                    frmNewSN.lblNamaBarang.Text = sNAMA
                    frmNewSN.ShowDialog()
                    frmNewSN = Nothing
                End If
            Else
                UpdateBatasKreditSupplier(txtSupp.Text)
            End If
        End With
        bEdit = True
        SimpanData()
    End Sub

    ''' <summary>
    ''' Returns True only when UpdateCurrentRow succeeds and the adapter update completes. Otherwise
    ''' it returns the default False. An exception is shown in a message box and also skips
    ''' RefreshGrid.
    ''' </summary>
    Private Function SaveGridData() As Boolean
        Try
            Dim grid As DevExpress.XtraGrid.Views.Base.ColumnView = CType(grdGrid.FocusedView,  _
            DevExpress.XtraGrid.Views.Base.ColumnView)
            grid.CloseEditor()
            If grid.UpdateCurrentRow() Then
                Dim cb As MySqlCommandBuilder
                cb = New MySqlCommandBuilder(daTrading)
                ' With OverwriteChanges the generated UPDATE matches rows by key only, so a
                ' concurrent change is overwritten rather than raising a concurrency error.
                cb.ConflictOption = ConflictOption.OverwriteChanges
                daTrading.UpdateCommand = cb.GetUpdateCommand()
                daTrading.Update(dtTrading)
                SaveGridData = True
            End If
            RefreshGrid(txtNota.Text, "")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Opens the item lookup and fills the focused grid row from the chosen item. It does nothing
    ''' unless the new-item row is focused.
    ''' </summary>
    Private Sub PromptBRG()
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) = False Then
            Exit Sub
        End If
        If bAdaToko Then
            sAdaToko = txtToko.Text
        End If

        ' Stock is summed per item over a LEFT JOIN, so an item with no stock rows shows 0. With
        ' multi-store on and a store other than "00", say "02", the join, the grouping and an
        ' extra TOKO column are limited to that branch.
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,SUM(IFNULL(B.STOCK,0)) AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN " &
            IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",'" & SqlEsc(txtToko.Text) & "' AS TOKO"), "") &
            " FROM MBARANG A LEFT JOIN MGUDANGDETIL B ON A.KLP=B.KLP AND A.KODE=B.KODE " &
            IIf(bMultiToko, IIf(txtToko.Text = "00", "", "AND '" & SqlEsc(txtToko.Text) & "'=B.CABANG"), "") &
            " GROUP BY A.NAMA,A.PN,A.TRACKING,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,B.KLP,A.SATUAN" &
            IIf(bMultiToko, IIf(txtToko.Text = "00", "", ",B.CABANG"), "") & ") TBA "
        ' Header, width and visibility arrays follow the query's column order. Width 0 hides KODE,
        ' KLP and SATUAN, and the store column is visible only when bAdaToko is set.
        If ShowPromptBarang("Prompt Barang", sSQL,
         "MBARANG", {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " ", "Toko"}, _
                                    False,
                                    {"NAMA"}, {200, 100, 20, 100, 100, 100, 0, 0, 0, 60}, {True, False, True, True, True, True, False, False, False, IIf(bAdaToko = True, True, False)}, False) Then
            ' The flag is set again before each grid action because ValidateRow clears it every
            ' time it runs.
            bPromptGrid = True
            With GridView1
                If .IsNewItemRow(.FocusedRowHandle) Then
                    bPromptGrid = True
                    .AddNewRow()
                    '--------------------------- Di Isi Di Sini
                    .SetRowCellValue(.FocusedRowHandle, .Columns("FAKTUR"), "")
                    ' sValues is read by query column position: 0 NAMA, 2 TRACKING, 6 KODE, 7 KLP,
                    ' 8 SATUAN.
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NAMA"), sValues(0))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TRACKING"), sValues(2))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KODE"), sValues(6))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KLP"), sValues(7))

                    .SetRowCellValue(.FocusedRowHandle, .Columns("SATUAN"), sValues(8))
                    ' The refund price starts at 0. HARGA_LAMA holds the item's latest recorded
                    ' purchase price for reference.
                    .SetRowCellValue(.FocusedRowHandle, .Columns("HARGA"), "0")

                    .SetRowCellValue(.FocusedRowHandle, .Columns("HARGA_LAMA"), GetHargaBeliAkhir(sValues(7), sValues(6)))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TOTAL"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("QTY"), "1")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NO_NOTA"), txtNota.Text)
                    .SetRowCellValue(.FocusedRowHandle, .Columns("GD"), "")
                    bPromptGrid = True
                    .UpdateCurrentRow()

                Else
                    .SetRowCellValue(.FocusedRowHandle, .Columns("FAKTUR"), "")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NAMA"), sValues(0))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TRACKING"), sValues(2))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KODE"), sValues(6))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("KLP"), sValues(7))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("SATUAN"), sValues(8))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("HARGA"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("HARGA_LAMA"), GetHargaBeliAkhir(sValues(7), sValues(6)))
                    .SetRowCellValue(.FocusedRowHandle, .Columns("TOTAL"), "0")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("QTY"), "1")
                    .SetRowCellValue(.FocusedRowHandle, .Columns("NO_NOTA"), txtNota.Text)
                    .SetRowCellValue(.FocusedRowHandle, .Columns("GD"), "")
                End If
                .FocusedColumn = .Columns("NAMA")
                bPromptGrid = False
            End With
        End If
        End Sub


    ''' <summary>
    ''' Returns the price from the most recent dated line for the item across opening stock and
    ''' purchases. It returns 0 when neither has a line or when the query fails.
    ''' </summary>
    Private Function GetHargaBeliAkhir(ByVal sKLP As String, ByVal sKODE As String) As Double
        Try
            sSQL = "SELECT * FROM(SELECT A.TGL,B.HARGA FROM TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlEsc(sKLP) & "' AND B.KODE='" & SqlEsc(sKODE) & "'" & vbCrLf
            sSQL += "UNION ALL" & vbCrLf
            sSQL += "SELECT A.TGL,B.HARGA FROM TBELIA A INNER JOIN TBELIB B ON A.NO_FAKTUR=B.NO_FAKTUR WHERE B.KLP='" & SqlEsc(sKLP) & "' AND B.KODE='" & SqlEsc(sKODE) & "') T1 ORDER BY T1.TGL DESC LIMIT 1"
            Dim dsT As New DataSet
            dsT = GetDataSet("HARGA", sSQL)
            If dsT.Tables("HARGA").Rows.Count > 0 Then
                Return dsT.Tables("HARGA").Rows(0).Item("HARGA")
            Else
                Return 0
            End If
        Catch ex As Exception
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' The lookup button and the F1 key both open the same item prompt.
    ''' </summary>
    Private Sub reLookNama_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles reLookNama.ButtonClick
        PromptBRG()
        End Sub
    Private Sub reLookNama_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles reLookNama.KeyDown
        If e.KeyCode = Keys.F1 Then
            PromptBRG()
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Closes the media panel and moves focus to the print button next to it.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        panelMedia.Visible = False
        SimpleButton5.Focus()
    End Sub

    ''' <summary>
    ''' Prints the refund document without the serial-number listing and then reloads the note.
    ''' </summary>
    Private Sub SimpleButton5_Click(sender As Object, e As EventArgs) Handles SimpleButton5.Click
        Dim sNota As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        ' sKota is the store city followed by today's day, month name from GetNamaBulan, and year.
        Dim sFieldNames() As String = {"NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        ' sUser is up to the first three letters of the note's creator and of the current user,
        ' upper-cased. For example "admin" and "kasir" give "ADM/KAS".
        Dim sFieldValues() As String = {AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TPENGAJUANREFUNDBELIA", "NO_NOTA='" & SqlEsc(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & Now.Day & " " & GetNamaBulan(Now.Month) & " " & Now.Year}

        ShowReportRibbon(Application.StartupPath & "\Report\FPengajuanRefundBeli.repx", "[NO_NOTA] = '" & sNota & "'",
              sFieldNames, sFieldValues, "Print Faktur Refund Pembelian", bPrint, True, "", "", Nothing, Nothing, eJTrans.PengajuanRefundBeli, txtNota.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        ' bPrint is reset after each print so the next ShowReportRibbon call starts with it False.
        bPrint = False
        RefreshData(txtNota.Text)
    End Sub

    ''' <summary>
    ''' Prints the same report with a serial-number subreport. For every tracked detail line it
    ''' appends the item name on its own line, then that item's serials, each followed by two
    ''' spaces, then a line break. For example, an item with serials A and B adds "name", a line
    ''' break, "A  B  " and a line break.
    ''' </summary>
    Private Sub SimpleButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton4.Click
        Dim sNota As String = txtNota.Text
        PanelCetak.Visible = False
        panelMedia.Visible = True
        cmdCetak.Focus()
        Dim sListingSN As String = ""
        Dim dsT As New DataSet
        dsT = GetDataSet("TPENGAJUANREFUNDBELIB", "SELECT * FROM TPENGAJUANREFUNDBELIB WHERE NO_NOTA='" & SqlEsc(txtNota.Text) & "'")
        If dsT.Tables("TPENGAJUANREFUNDBELIB").Rows.Count > 0 Then
            For e1 As Integer = 0 To dsT.Tables("TPENGAJUANREFUNDBELIB").Rows.Count - 1
                If dsT.Tables("TPENGAJUANREFUNDBELIB").Rows(e1).Item("TRACKING").ToString() = "1" Then
                    sListingSN += dsT.Tables("TPENGAJUANREFUNDBELIB").Rows(e1).Item("NAMA").ToString() & vbCrLf
                    Dim dsC As New DataSet
                    dsC = GetDataSet("TPENGAJUANREFUNDBELIC", "SELECT * FROM TPENGAJUANREFUNDBELIC WHERE NO_NOTA='" & SqlEsc(txtNota.Text) & "' AND KLP='" & SqlEsc(dsT.Tables("TPENGAJUANREFUNDBELIB").Rows(e1).Item("KLP").ToString()) & "' AND KODE='" & SqlEsc(dsT.Tables("TPENGAJUANREFUNDBELIB").Rows(e1).Item("KODE").ToString()) & "'")
                    If dsC.Tables("TPENGAJUANREFUNDBELIC").Rows.Count > 0 Then
                        For e2 As Integer = 0 To dsC.Tables("TPENGAJUANREFUNDBELIC").Rows.Count - 1
                            sListingSN += dsC.Tables("TPENGAJUANREFUNDBELIC").Rows(e2).Item("SN").ToString() & "  "
                        Next
                        sListingSN += vbCrLf
                    End If
                End If
            Next
        End If

        ' The listing is passed both as a main-report field and as the only subreport field. sUser
        ' is built as in the other print button.
        Dim sFieldNames() As String = {"ListingSN", "NamaPerusahaan", "AL1", "AL2", "Telp", "Fax", "sUser", "sKota"}
        Dim sFieldValues() As String = {sListingSN, AttributToko.sNama, AttributToko.sAlamat1, AttributToko.sAlamat2, AttributToko.sTelp, AttributToko.sFax, Microsoft.VisualBasic.Left(GetFieldValue("TPENGAJUANREFUNDBELIA", "NO_NOTA='" & SqlEsc(txtNota.Text) & "'", "USER_NAME", "").ToString, 3).ToUpper & "/" & Microsoft.VisualBasic.Left(sUserName, 3).ToUpper, AttributToko.sKota & " , " & Now.Day & " " & GetNamaBulan(Now.Month) & " " & Now.Year}
        Dim sMemberSubReportFieldNames() As String = {"ListingSN"}
        Dim sMemberSubReportFieldValues() As String = {sListingSN}
        ShowReportRibbon(Application.StartupPath & "\Report\FPengajuanRefundBeli.repx", "[NO_NOTA] = '" & sNota & "'",
              sFieldNames, sFieldValues, "Print Faktur Refund Pembelian", bPrint, False,
              Application.StartupPath & "\Report\FPengajuanRefundBeliList.repx", "[NO_NOTA] = '" & sNota & "'", sMemberSubReportFieldNames, sMemberSubReportFieldValues, eJTrans.PengajuanRefundBeli, txtNota.Text, False, 1, eTipeKertas.HalfContinousForm, "", "", Nothing)
        bPrint = False
        RefreshData(txtNota.Text)
    End Sub

    ''' <summary>
    ''' Escapes text for a single-quoted MySQL literal. Backslashes are doubled, because MySQL
    ''' treats backslash as an escape by default, and quotes are doubled. For example, O'Neil
    ''' becomes O''Neil and a\b becomes a\\b. Nothing returns "".
    ''' </summary>
    Private Function SqlEsc(ByVal sNilai As String) As String
        If sNilai Is Nothing Then Return ""
        Return sNilai.Replace("\", "\\").Replace("'", "''")
    End Function
End Class
