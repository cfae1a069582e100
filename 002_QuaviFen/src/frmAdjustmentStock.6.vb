Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Partial Public Class frmAdjustmentStock
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TADJUSTMENTSTOCKA, txtFaktur.Text, True)
        ' An empty result means there is no neighbouring document, so the current one stays shown.
        If sFaktur <> "" Then
            ' Marks this load as navigation-driven while RefreshData runs.
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        Dim sFaktur As String = GetFakturFromNavigation(Trans.TADJUSTMENTSTOCKA, txtFaktur.Text, False)
        If sFaktur <> "" Then
            bDariNavigasi = True
            RefreshData(sFaktur)
            bDariNavigasi = False
        End If
    End Sub

    Private Sub SimpleButton12_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton12.Click
        frmSN()
    End Sub

    Private Sub SimpleButton11_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton11.Click
        frmEdit()
    End Sub

    Private Sub SimpleButton10_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton10.Click
        DeleteGrid()
    End Sub

    Private Sub GridView1_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles GridView1.ShowingEditor
        ' The new item row is skipped because it has no TRACKING value yet.
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
            If GridView1.FocusedColumn.FieldName = "QTY" Then
                ' Serial-tracked rows (TRACKING = "1") cannot take a manual quantity, so the
                ' editor is cancelled and focus is pushed on with TAB.
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    ' bTAB(0) alternates so only every other cancelled attempt on QTY sends TAB.
                    ' bTAB must hold at least two elements before the grid is edited.
                    If bTAB(0) = True Then
                        bTAB(0) = False
                    Else
                        SendKeys.Send("{TAB}")
                        bTAB(0) = True
                    End If
                End If
            End If

            ' Warehouse entry follows the same skip rule as QTY, using bTAB(1).
            If GridView1.FocusedColumn.FieldName = "GD" Then
                If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
                    e.Cancel = True
                    If bTAB(1) = True Then
                        bTAB(1) = False
                    Else
                        SendKeys.Send("{TAB}")
                        bTAB(1) = True
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        With e.Column
            If .Name = "ROW_NO" Then
                ' ListSourceRowIndex is the data-source index, so numbering follows source order
                ' even after the grid is sorted, e.g. index 2 shows "3.".
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    ' A negative index means the row is not in the source, so the row count is
                    ' shown instead.
                    e.DisplayText = GridView1.RowCount.ToString & "."
                End If
            End If
        End With

    End Sub

    Private Sub reLookNama_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles reLookNama.KeyPress
        ' Blocks typing, so the lookup can only be chosen from its list.
        e.Handled = True
    End Sub

    Private Sub repLookMK_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles repLookMK.EditValueChanged

    End Sub

    Private Sub repLookMK_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles repLookMK.ListChanged
        If e.NewIndex.ToString = "1" Then

        End If
    End Sub

    Private Sub GridView1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView1.GotFocus
    End Sub

    ''' <summary>
    ''' Loads the serial numbers of one item line, ordered by RECNUM.
    ''' </summary>
    Public Sub RefreshGridSN(ByVal sRecnumBarang As String)
        Try
            'Prepare data
            Dim sq As String = "SELECT * FROM TADJUSTMENTSTOCKC WHERE RECNUM_BARANG=@RECNUM_BARANG ORDER BY RECNUM"
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(sq, CN)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@RECNUM_BARANG", sRecnumBarang)
            Dim da As New MySqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds)

            GridControl1.DataSource = ds.Tables(0)
        Catch ex As Exception
            ' On failure the grid keeps its previous data source.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        With e.Column
            If .Name = "ROW_NO2" Then
                ' Same numbering rule as ROW_NO in GridView1.
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView2.RowCount.ToString & "."
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Saves the header: the first save inserts it with the creating user and time, a later one
    ''' updates it with the editing user and time.
    ''' </summary>
    Private Sub SimpanData()
        Dim sQuery As String = "INSERT INTO TADJUSTMENTSTOCKA(NO_FAKTUR,REF,TGL,CABANG,KET,ICETAK,USER_NAME,TGL_INPUT) VALUES (@p0,@p1,@p2,@p3,@p4,0,@p5,@p6)"
        If bValidFieldValue("TADJUSTMENTSTOCKA", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtFaktur.Text) & "'") Then
            sQuery = "UPDATE TADJUSTMENTSTOCKA SET REF=@p1,TGL=@p2,CABANG=@p3,KET=@p4,USER_EDIT=@p5,TGL_EDIT=@p6 WHERE NO_FAKTUR=@p0"
        End If
        ExecuteSQLParam(sQuery, txtFaktur.Text, txtRef.Text, dtTgl.DateTime, IIf(bAdaToko, txtToko.Text, sToko), txtKet.Text, sUserName, Now)
    End Sub

    ''' <summary>
    ''' Fills the new-item row with the item picked in the prompt: sValues follows the query's
    ''' columns, 0 NAMA, 2 TRACKING, 6 KODE, 7 KLP, 8 SATUAN. The price follows the direction
    ''' chosen in MK, so it starts at 0.
    ''' </summary>
    Private Sub PromptBRG()
        If Not GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        sSQL = "SELECT * FROM (SELECT A.NAMA,A.PN,A.TRACKING,0 AS PERSEDIAAN,A.HJUAL,A.MIN_JUAL,A.KODE,A.KLP,A.SATUAN FROM MBARANG A WHERE A.AKTIF=1) TBA "
        If ShowPromptBarang("Prompt Barang", sSQL, "MBARANG",
                            New String() {"Nama Barang", "P/N", " ", "Persediaan", "Std. Jual", "Min. Jual", "Kode", " ", " "}, False,
                            New String() {"NAMA"},
                            New Integer() {380, 100, 20, 100, 100, 100, 0, 0, 0},
                            New Boolean() {True, False, True, False, True, True, False, False, False}, False) Then
            bPromptGrid = True
            GridView1.AddNewRow()
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NAMA"), sValues(0))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TRACKING"), sValues(2))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KODE"), sValues(6))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("KLP"), sValues(7))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("SATUAN"), sValues(8))
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("HARGA"), "0")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("TOTAL"), "0")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("QTY"), "1")
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("NO_FAKTUR"), txtFaktur.Text)
            GridView1.SetRowCellValue(GridView1.FocusedRowHandle, GridView1.Columns("INPOS"), GetINPOS(sValues(7) & "." & sValues(6)))
            GridView1.UpdateCurrentRow()
            GridView1.FocusedColumn = GridView1.Columns("NAMA")
            bPromptGrid = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the serial numbers of the focused line, only while the document is being edited and
    ''' only for a line tracked by serial number (TRACKING "1").
    ''' </summary>
    Private Sub frmSN()
        If bDariFormKey Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        iLastRow = GridView1.FocusedRowHandle
        snNota = txtFaktur.Text
        snKLP = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KLP").ToString
        snKode = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KODE").ToString
        snGD = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "GD").ToString
        snHarga = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "HARGA")
        If bDariForm Then
            bDariForm = False
            bDariFormKey = False
        End If
        If GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "TRACKING").ToString = "1" Then
            frmNewSN.Refresh()
            frmNewSN.sRecnuMBARANG = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            frmNewSN.Text = "Serial Number - Adjustment Stock"
            frmNewSN.sn_Form = frmNewSN.sForm.TADJUSTMENTSTOCKC
            frmNewSN.txtNamaBarang.Text = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString
            frmNewSN.txtNoFaktur.Text = txtFaktur.Text
            frmNewSN.ShowDialog()
            frmNewSN = Nothing
        End If
        GridView1.Focus()
    End Sub

    ''' <summary>
    ''' Hands the focused line to frmEditTransaksi, under the same guards as frmSN.
    ''' </summary>
    Private Sub frmEdit()
        If bDariFormKey Then Exit Sub
        If cmdSimpan.Enabled = False Then Exit Sub
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub
        iLastRow = GridView1.FocusedRowHandle
        frmEditTransaksi.sEditForm = frmEditTransaksi.sForm.TADJUSTMENTSTOCKB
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
        If bDariForm Then
            bDariForm = False
            bDariFormKey = False
        End If
        frmEditTransaksi.ShowDialog()
        GridView1.Focus()
    End Sub

End Class
