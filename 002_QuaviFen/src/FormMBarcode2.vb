' Lists the MBARCODE2 rows in an editable grid, adds rows with generated barcodes, and turns the
' checked rows into print copies in LBARCODE before opening the print dialog. RefreshGrid fills
' the dtRetail table through daRetail and binds it to the grid, and SaveGridData writes grid edits
' back through that same adapter, so RefreshGrid must run first. Generated barcodes are the prefix
' plus a number from the range, zero-padded to cboDigit.SelectedIndex + 1 digits. Every query
' routine overwrites the shared CELLULAR.sSQL string before using it.
Imports BELREVEX
Imports MySql.Data.MySqlClient

Public Class FormMBarcode2
    ''' <summary>
    ''' The table, adapter and builder are replaced together on each refresh, so edits not yet saved
    ''' are dropped when the grid reloads.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    ''' <summary>
    ''' Reloads all rows sorted by name and rebinds the grid to a new table, showing any database
    ''' error in a message box instead of throwing.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            CELLULAR.sSQL = "SELECT KODE,NAMA,BARCODE,HARGA,QTY_CETAK,CENTANG FROM MBARCODE2 ORDER BY NAMA" & vbCrLf
            daRetail = New MySqlDataAdapter(CELLULAR.sSQL, CELLULAR.CN)
            ' The builder attached to the adapter derives INSERT, UPDATE and DELETE commands from
            ' this SELECT, which needs a key column among the selected ones.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            GridControl1.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Called after each row update: it commits the open editor, validates the focused row into the
    ''' DataTable, and writes only the changed rows back to MBARCODE2.
    ''' </summary>
    Private Sub SaveGridData()
        Try
            With CType(GridControl1.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
                .CloseEditor()
                ' If the row fails validation, nothing is sent to the database.
                If .UpdateCurrentRow() Then
                    Dim cb As New MySqlCommandBuilder(daRetail)
                    daRetail.UpdateCommand = cb.GetUpdateCommand()
                    daRetail.Update(dtRetail)
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        
    End Sub
    Private Sub GridView1_InvalidRowException(sender As Object, e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' Turns off the grid's own handling of invalid rows; database errors still reach the user
        ' through SaveGridData's message box.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        SaveGridData()
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Select Case e.Column.Name
            ' The row-number column shows the 1-based data row index, so index 0 shows "1.". A
            ' negative index shows the view's row count instead.
            Case "ROW_NO"
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString + "."
                End If
        End Select
    End Sub
    
    Private Sub FormMBarcode2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' While a cell is being edited, Escape is left to the editor and does not close the
            ' form.
            If Not GridView1.IsEditing Then Me.Close()
        End If
    End Sub

    Private Sub FormMBarcode2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call RefreshGrid()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Clears the old print list first, so LBARCODE holds only rows from this run.
        CELLULAR.ExecuteSQL("DELETE FROM LBARCODE")
        ' Only checked rows with at least one copy are taken, so a row with QTY_CETAK 0 adds
        ' nothing.
        CELLULAR.sSQL = "SELECT NAMA,BARCODE,HARGA,QTY_CETAK FROM MBARCODE2 WHERE QTY_CETAK>=1 AND CENTANG='1'"

        Dim DS As New DataSet
        Dim nama As String
        Dim barcode As String
        Dim harga As Double
        Dim qty As Double

        DS = CELLULAR.GetDataSet("MBARCODE2", CELLULAR.sSQL)

        frmProgress.Show()
        frmProgress.PB.Properties.Minimum = 0
        frmProgress.PB.Properties.Maximum = DS.Tables("MBARCODE2").Rows.Count
        frmProgress.PB.Properties.Step = 1
        frmProgress.PB.Properties.PercentView = True
        frmProgress.Text = "Create Data Barcode"
        frmProgress.Update()
        If DS.Tables("MBARCODE2").Rows.Count > 0 Then
            For i As Integer = 0 To DS.Tables("MBARCODE2").Rows.Count - 1
                nama = DS.Tables("MBARCODE2").Rows(i).Item("NAMA").ToString
                barcode = DS.Tables("MBARCODE2").Rows(i).Item("BARCODE").ToString
                harga = DS.Tables("MBARCODE2").Rows(i).Item("HARGA")
                qty = DS.Tables("MBARCODE2").Rows(i).Item("QTY_CETAK")

                ' The label shows how many rows remain after this one, e.g. with 10 rows the first
                ' shows "9. " and the name.
                frmProgress.lblInfo.Text = (DS.Tables("MBARCODE2").Rows.Count - (i + 1)) & ". " & nama
                frmProgress.lblInfo.Update()
                ' Adds one LBARCODE row per copy. With QTY_CETAK 3 it adds three identical rows,
                ' and with a fractional 2.5 it adds two (j = 1, 2).
                For j As Double = 1 To qty
                    CELLULAR.sSQL = "INSERT INTO LBARCODE(NAMA,BARCODE,HARGA) VALUES ('" & MySqlHelper.EscapeString(nama) & "','" & MySqlHelper.EscapeString(barcode) & "','" & harga & "')"
                    CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                Next
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
        End If
        frmProgress.Close()
        ' The print dialog opens after all copies are inserted, even when no row qualified and
        ' LBARCODE is empty.
        FormPopUpCetakBarcode.ShowDialog()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Dim iJwb As Integer
        ' Deletes every row of MBARCODE2 only after the user answers Yes, then reloads the now
        ' empty grid.
        iJwb = MsgBox("Apakah Semua Data ingin dihapus?", MsgBoxStyle.YesNo, "Delete")
        If iJwb = MsgBoxResult.Yes Then
            CELLULAR.ExecuteSQL("DELETE FROM MBARCODE2")
            RefreshGrid()
        End If
    End Sub

    Private Sub txtPrefiks_EditValueChanged(sender As Object, e As EventArgs) Handles txtPrefiks.EditValueChanged
        Contoh()
    End Sub
    ''' <summary>
    ''' Builds a preview of the first ten barcodes starting at txtDari, then ", dst". Example:
    ''' prefix "BR", start 5 and index 2 (three digits) give "BR005, BR006, … BR014, dst".
    ''' </summary>
    Private Sub Contoh()
        Dim sKoma As String = ""
        LabelControl5.Text = ""
        For i As Decimal = txtDari.Value To txtDari.Value + 9
            ' The first item gets no separator, and every later item is preceded by ", ".
            If i <> txtDari.Value Then sKoma = ", "
            ' Index k pads the number to k+1 digits; longer numbers are not cut, e.g. 123 with
            ' index 0 stays "123".
            Select Case cboDigit.SelectedIndex
                Case 0
                    LabelControl5.Text = LabelControl5.Text & sKoma & txtPrefiks.Text & i.ToString("0")
                Case 1
                    LabelControl5.Text = LabelControl5.Text & sKoma & txtPrefiks.Text & i.ToString("00")
                Case 2
                    LabelControl5.Text = LabelControl5.Text & sKoma & txtPrefiks.Text & i.ToString("000")
                Case 3
                    LabelControl5.Text = LabelControl5.Text & sKoma & txtPrefiks.Text & i.ToString("0000")
                Case 4
                    LabelControl5.Text = LabelControl5.Text & sKoma & txtPrefiks.Text & i.ToString("00000")
                Case 5
                    LabelControl5.Text = LabelControl5.Text & sKoma & txtPrefiks.Text & i.ToString("000000")
                Case 6
                    LabelControl5.Text = LabelControl5.Text & sKoma & txtPrefiks.Text & i.ToString("0000000")
                Case 7
                    LabelControl5.Text = LabelControl5.Text & sKoma & txtPrefiks.Text & i.ToString("00000000")
                Case 8
                    LabelControl5.Text = LabelControl5.Text & sKoma & txtPrefiks.Text & i.ToString("000000000")
                Case 9
                    LabelControl5.Text = LabelControl5.Text & sKoma & txtPrefiks.Text & i.ToString("0000000000")
            End Select
            If i = txtDari.Value + 9 Then LabelControl5.Text = LabelControl5.Text & ", dst"
        Next
    End Sub

    Private Sub cboDigit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboDigit.SelectedIndexChanged
        Contoh()
    End Sub

    ''' <summary>
    ''' Adds one MBARCODE2 row for each number from txtDari to txtSampai inclusive, using the same
    ''' prefix and padding as the preview. A name is required.
    ''' </summary>
    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Dim sBarcode As String = ""
        If txtNama.Text = "" Then
            MsgBox("Nama Barang tidak boleh kosong.", MsgBoxStyle.Exclamation, "Pesan")
            txtNama.Focus()
            Exit Sub
        End If
        PB.Text = 0
        ' The bar's range matches the loop's bounds, so each PerformStep moves it by one number.
        PB.Properties.Minimum = txtDari.Value
        PB.Properties.Maximum = txtSampai.Value
        PB.Properties.Step = 1
        PB.Properties.PercentView = True
        For i As Decimal = txtDari.Value To txtSampai.Value
            Select Case cboDigit.SelectedIndex
                Case 0
                    sBarcode = txtPrefiks.Text & i.ToString("0")
                Case 1
                    sBarcode = txtPrefiks.Text & i.ToString("00")
                Case 2
                    sBarcode = txtPrefiks.Text & i.ToString("000")
                Case 3
                    sBarcode = txtPrefiks.Text & i.ToString("0000")
                Case 4
                    sBarcode = txtPrefiks.Text & i.ToString("00000")
                Case 5
                    sBarcode = txtPrefiks.Text & i.ToString("000000")
                Case 6
                    sBarcode = txtPrefiks.Text & i.ToString("0000000")
                Case 7
                    sBarcode = txtPrefiks.Text & i.ToString("00000000")
                Case 8
                    sBarcode = txtPrefiks.Text & i.ToString("000000000")
                Case 9
                    sBarcode = txtPrefiks.Text & i.ToString("0000000000")
            End Select
            PB.PerformStep()
            PB.Update()
            ' A name and barcode pair is inserted, checked and with one copy, only when
            ' bValidFieldValue does not return True for it, so rerunning the same range adds
            ' nothing new for that name.
            If Not CELLULAR.bValidFieldValue("MBARCODE2", "NAMA='" & MySqlHelper.EscapeString(txtNama.Text) & "' AND BARCODE='" & MySqlHelper.EscapeString(sBarcode) & "'") = True Then
                CELLULAR.sSQL = "INSERT INTO MBARCODE2 (NAMA,BARCODE,HARGA,QTY_CETAK,CENTANG) VALUES ("
                CELLULAR.sSQL = CELLULAR.sSQL & "'" & MySqlHelper.EscapeString(txtNama.Text) & "','" & MySqlHelper.EscapeString(sBarcode) & "','" & txtHarga.Value & "','1','1')"
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            End If
        Next
        ' Reloads once after the whole range, so the grid shows all the new rows together.
        Call RefreshGrid()
    End Sub
End Class
