' Builds an editable list of TJUALA rows that fall in a chosen date range, with optional invoice
' and customer ranges and a KIRIM_EXPEDISI flag filter, and shows them in grdGrid. The filter
' controls feed RefreshGrid, which rebuilds the SELECT, fills dtRetail through daRetail and binds
' it to the grid. The lookup prompts and the Enter-key chain only fill or move between those
' controls. Once a row edit in GridView6 is committed, SaveGridData writes dtRetail back through
' the same adapter, so RefreshGrid must have run first. Two unbound columns show customer and
' salesman names, and SimpleButton3 prints the grid.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports BELREVEX.CELLULAR

Public Class frmLapPenjualanKirimExpedisi
    ''' <summary>
    ''' dtRetail, daRetail and cbRetail are replaced on every RefreshGrid; SaveGridData writes
    ''' through the current adapter into the current table.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    Dim bEdit As Boolean = False
    ''' <summary>
    ''' Row handle focused after each refresh; nothing shown here changes it from 0.
    ''' </summary>
    Dim iLastRow As Integer = 0
    Private Sub RefreshGrid()
        Try

            ' The WHERE clause is appended piece by piece. DATE(TGL) drops the time part, so both
            ' end dates are included whole.
            sSQL = "SELECT NO_FAKTUR,REF,TGL,PELANGGAN,SALESMAN,NETTO,KIRIM_EXPEDISI,KIRIM_KET FROM TJUALA "
            sSQL = sSQL & "WHERE DATE(TGL) BETWEEN '" & dtTgl_d.DateTime.ToString("yyyy/MM/dd") & "' AND '" & dtTgl_s.DateTime.ToString("yyyy/MM/dd") & "' " & vbCrLf
            ' Each range pair has three cases. From only, or to only, gives an exact match on that
            ' value; both give an inclusive BETWEEN. Both empty adds no filter. For example,
            ' txtFaktur_d = "A001" with txtFaktur_s empty gives NO_FAKTUR='A001'.
            If txtFaktur_d.Text <> "" And txtFaktur_s.Text = "" Then
                sSQL = sSQL & "AND NO_FAKTUR=@FAKTUR_D " & vbCrLf
            ElseIf txtFaktur_d.Text = "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND NO_FAKTUR=@FAKTUR_S " & vbCrLf
            ElseIf txtFaktur_d.Text <> "" And txtFaktur_s.Text <> "" Then
                sSQL = sSQL & "AND NO_FAKTUR BETWEEN @FAKTUR_D AND @FAKTUR_S " & vbCrLf
            End If
            If txtPelanggan_d.Text <> "" And txtPelanggan_s.Text = "" Then
                sSQL = sSQL & "AND PELANGGAN=@PELANGGAN_D " & vbCrLf
            ElseIf txtPelanggan_d.Text = "" And txtPelanggan_s.Text <> "" Then
                sSQL = sSQL & "AND PELANGGAN=@PELANGGAN_S " & vbCrLf
            ElseIf txtPelanggan_d.Text <> "" And txtPelanggan_s.Text <> "" Then
                sSQL = sSQL & "AND PELANGGAN BETWEEN @PELANGGAN_D AND @PELANGGAN_S " & vbCrLf
            End If

            ' Index 0 keeps rows with the flag set to 1 and index 1 keeps rows with 0. Index 2, or
            ' any other index such as -1 when nothing is selected, adds no flag filter.
            Select Case ImageComboBoxEdit1.SelectedIndex
                Case 0
                    sSQL += "AND KIRIM_EXPEDISI=1 " & vbCrLf
                Case 1
                    sSQL += "AND KIRIM_EXPEDISI=0 " & vbCrLf
                Case 2
            End Select

            sSQL = sSQL & "ORDER BY NO_FAKTUR"
            daRetail = New MySqlDataAdapter(sSQL, CN)
            ' All four parameters are added whatever branches ran above. The SQL text names only
            ' the ones its filters use.
            daRetail.SelectCommand.Parameters.AddWithValue("@FAKTUR_D", txtFaktur_d.Text)
            daRetail.SelectCommand.Parameters.AddWithValue("@FAKTUR_S", txtFaktur_s.Text)
            daRetail.SelectCommand.Parameters.AddWithValue("@PELANGGAN_D", txtPelanggan_d.Text)
            daRetail.SelectCommand.Parameters.AddWithValue("@PELANGGAN_S", txtPelanggan_s.Text)
            ' The command builder takes its UPDATE statement from this SELECT, so edits can only
            ' be saved for the columns selected here.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
            ' Sets focus to the row at iLastRow after the new table is bound.
            GridView6.FocusedRowHandle = iLastRow
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub SaveGridData()
        Try
            ' CloseEditor pushes any value still in an open cell editor into the row.
            ' UpdateCurrentRow then ends the row edit, and only if it succeeds are the changed
            ' rows of dtRetail sent to the database.
            Dim activeView As ColumnView = grdGrid.FocusedView
            activeView.CloseEditor()

            If activeView.UpdateCurrentRow() Then
                ' Makes a new builder on daRetail and takes its update command explicitly, so
                ' daRetail.Update has an UPDATE to run for modified rows.
                Dim cb As New MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = cb.GetUpdateCommand
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmLapPenjualanKirimExpedisi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both ends of the range start at today, so the first refresh shows only today's rows.
        dtTgl_d.DateTime = Now
        dtTgl_s.DateTime = Now
    End Sub
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub
    Private Sub txtSupp_d_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles txtPelanggan_d.ButtonClick
        ' The prompt query lists NAMA, KODE, AL1, and the code stores the second entry of sValues,
        ' the KODE position, as the range start.
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                     New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan_d.Text = sValues(1)
        End If
    End Sub
    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_d.KeyDown
        ' Enter moves through the filters in the order dates, invoices, customers. F1 opens the
        ' same prompt as the edit button.
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                     New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_d.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtSupp_s_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles txtPelanggan_s.ButtonClick
        If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                     New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtPelanggan_s.Text = sValues(1)
        End If
    End Sub
    Private Sub txtSupp_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPelanggan_s.KeyDown
        ' Enter on the last filter field clicks SimpleButton1, which runs RefreshGrid.
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1 FROM MPELANGGAN", "MPELANGGAN", _
                      New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, _
                     New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtPelanggan_s.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtFaktur_d_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles txtFaktur_d.ButtonClick
        ' When bAdaToko is set, the invoice list is limited to rows whose TOKO equals sToko, and
        ' True is passed in the fifth argument. sValues(0) is taken, which lines up with
        ' NO_FAKTUR, the first selected column.
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_d.Text = sValues(0)
        End If
    End Sub
    Private Sub txtFaktur_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_s.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_d.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub txtFaktur_s_ButtonClick(sender As Object, e As Controls.ButtonPressedEventArgs) Handles txtFaktur_s.ButtonClick
        If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtFaktur_s.Text = sValues(0)
        End If

    End Sub
    Private Sub txtFaktur_s_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFaktur_s.KeyDown
        ' Enter here passes focus on to the customer range.
        If e.KeyCode = Keys.Enter Then
            txtPelanggan_d.Focus()
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Faktur", "SELECT A.NO_FAKTUR,A.REF,A.TGL,B.NAMA,A.NETTO FROM TJUALA A LEFT JOIN MPELANGGAN B ON A.PELANGGAN=B.KODE " & IIf(bAdaToko = False, "", "WHERE A.TOKO='" & sToko & "' "), "TJUALA", New String() {"No. Faktur", "Ref", "Tanggal", "Pelanggan", "Netto"}, IIf(bAdaToko = False, False, True), New String() {"TGL DESC", "NO_FAKTUR DESC"}, New Integer() {150, 100, 100, 200, 100}, New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtFaktur_s.Text = sValues(0)
            End If
        End If
    End Sub
    Private Sub dtTgl_d_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_d.KeyDown
        If e.KeyCode = Keys.Enter Then
            dtTgl_s.Focus()
        End If
    End Sub
    Private Sub dtTgl_s_KeyDown(sender As Object, e As KeyEventArgs) Handles dtTgl_s.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtFaktur_d.Focus()
        End If
    End Sub
    Private Sub txtSupp_s_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_s.EditValueChanged
        ' Shows the customer name for the typed code. The code is escaped with
        ' MySqlHelper.EscapeString before it goes into the quoted condition.
        txtNamaSupp_s.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_s.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtPelanggan_d.EditValueChanged
        txtNamaSupp_d.Text = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(txtPelanggan_d.Text) & "'", "NAMA", "").ToString
    End Sub
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        RefreshGrid()
    End Sub
    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        With e.Column
            ' ROW_NO displays a running number from the data-source index plus one, so index 0
            ' shows "1.". A negative index is not a data row, and for it the view's current row
            ' count is shown instead.
            Select Case .Name
                Case "ROW_NO"
                    If e.ListSourceRowIndex >= 0 Then
                        e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                    Else
                        e.DisplayText = GridView6.RowCount.ToString & "."
                    End If

            End Select
        End With
    End Sub
    Private Sub frmLapPenjualanKirimExpedisi_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fires once an edited grid row has been committed, so each row edit is written to the
    ''' database at once and not in a batch.
    ''' </summary>
    Private Sub GridView6_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        SaveGridData()
    End Sub

    Private Sub GridView6_CustomUnboundColumnData(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles GridView6.CustomUnboundColumnData
        With e
            ' The name columns are unbound. Each time the grid asks for a value, the row's
            ' PELANGGAN or SALESMAN code is read from the data source and looked up in MPELANGGAN
            ' or MSALESMAN, so every request costs one lookup.
            Select Case e.Column.Name
                Case "NPELANGGAN"
                    e.Value = GetFieldValue("MPELANGGAN", "KODE='" & MySqlHelper.EscapeString(GridView6.GetListSourceRowCellValue(.ListSourceRowIndex, "PELANGGAN").ToString) & "'", "NAMA", "").ToString
                Case "NSALESMAN"
                    e.Value = GetFieldValue("MSALESMAN", "KODE='" & MySqlHelper.EscapeString(GridView6.GetListSourceRowCellValue(.ListSourceRowIndex, "SALESMAN").ToString) & "'", "NAMA", "").ToString
            End Select
        End With
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Prints grdGrid as it is displayed, through a DevExpress PrintingSystem link, and shows a
        ' preview, not a direct print.
        Dim ps = New PrintingSystem()
        Dim pcl = New PrintableComponentLink(ps)
        Dim phf As PageHeaderFooter = TryCast(pcl.PageHeaderFooter, PageHeaderFooter)

        ps.Links.Add(pcl)
        ' Turns off the warning that margins fall outside the printable area, since the margins
        ' below are set small.
        ps.ShowMarginsWarning = False

        pcl.Component = grdGrid

        phf.Header.Content.Clear()
        ' Header content is given as left, centre and right sections, so the form title is centred
        ' with empty side sections.
        phf.Header.Content.AddRange(New String() {"", Me.Text, ""})
        phf.Header.Font = New Font("Tahoma", 16, FontStyle.Regular)
        pcl.Margins.Left = 10
        pcl.Margins.Right = 10
        ' The larger top margin leaves room for the 16-point header.
        pcl.Margins.Top = 60
        pcl.Margins.Bottom = 20


        ' The document must be created before ShowPreview, or the preview has no pages to show.
        pcl.CreateDocument()
        pcl.ShowPreview()

    End Sub
End Class
