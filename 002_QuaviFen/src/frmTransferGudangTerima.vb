' Lists warehouse transfer notes addressed to the logged-in user and lets that user confirm that
' the goods arrived. Clicking a note in GridView6 loads its item lines from TTRANSFERGUDANGB into
' GridControl1. Clicking an item in GridView1 loads its serial rows from TTRANSFERGUDANGC into
' GridControl2, giving a note → item → serial drill-down. The two checkboxes choose which delivery
' states the note list shows and re-run the query whenever either changes. Confirming receipt
' stamps the note with the user name, moves the note's STATUS_SN rows to the destination warehouse
' and reloads the list.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Public Class frmTransferGudangTerima
    ''' <summary>
    ''' Each table/adapter/builder triple backs one grid and is replaced on every reload: the Retail
    ''' set holds note headers, the 2Trading set holds item lines and the 3Trading set holds serial
    ''' rows.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    Dim dt2Trading As DataTable
    Dim da2Trading As MySqlDataAdapter
    Dim cb2Trading As MySqlCommandBuilder
    Dim dt3Trading As DataTable
    Dim da3Trading As MySqlDataAdapter
    Dim cb3Trading As MySqlCommandBuilder
    Private Sub RefreshGrid()
        Try
            ' STATUS comes from USER_TERIMA: an empty string gives 'Sedang Dikirim' and anything
            ' else gives 'Diterima'. A NULL also falls to the ELSE branch, because NULL='' is not
            ' true in SQL.
            sSQL = "SELECT NO_NOTA AS BUKTI,DATE_FORMAT(TGL,'%d/%m/%Y') AS TGL,REF,DR_GD,KE_GD,KET,ICETAK,USER_NAME,IFNULL(USER_EDIT,USER_NAME) AS USER_EDIT,USER_BUAT,USER_TUJU,CASE WHEN USER_TERIMA='' THEN 'Sedang Dikirim' ELSE 'Diterima' END AS STATUS FROM TTRANSFERGUDANGA "
            sSQL = sSQL & "WHERE USER_TUJU =@USER_TUJU "
            ' With neither box checked, 1=0 empties the grid. With only chkKirim checked, just
            ' unreceived notes remain, and with only chkTerima checked, just received ones remain.
            ' With both checked, either state is kept, but a NULL USER_TERIMA matches neither
            ' comparison.
            If chkKirim.Checked = False And chkTerima.Checked = False Then
                sSQL = sSQL & "AND 1=0 "
            ElseIf chkKirim.Checked = True And chkTerima.Checked = True Then
                sSQL = sSQL & "AND (USER_TERIMA='' OR USER_TERIMA<>'') "
            ElseIf chkKirim.Checked = True And chkTerima.Checked = False Then
                sSQL = sSQL & "AND USER_TERIMA='' "
            ElseIf chkKirim.Checked = False And chkTerima.Checked = True Then
                sSQL = sSQL & "AND USER_TERIMA<>'' "
            End If
            sSQL = sSQL & "ORDER BY NO_NOTA LIMIT 1000"
            daRetail = New MySqlDataAdapter(sSQL, CN)
            ' Concatenating "" turns a Nothing user name into an empty string, so the parameter
            ' always gets a string value.
            daRetail.SelectCommand.Parameters.AddWithValue("@USER_TUJU", sUserName & "")
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmTransferGudangTerima_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub
    ''' <summary>
    ''' Loads the item lines of a single note, using the BUKTI of the clicked header row as NO_NOTA.
    ''' </summary>
    Private Sub RefreshGridBarang(BUKTI As String)
        Try
            sSQL = "SELECT NO_NOTA,KLP,KODE,NAMA,QTY,SATUAN,RECNUM FROM TTRANSFERGUDANGB WHERE NO_NOTA=@NO_NOTA"
            da2Trading = New MySqlDataAdapter(sSQL, CN)
            da2Trading.SelectCommand.Parameters.AddWithValue("@NO_NOTA", BUKTI & "")
            cb2Trading = New MySqlCommandBuilder(da2Trading)
            dt2Trading = New DataTable
            da2Trading.Fill(dt2Trading)
            GridControl1.DataSource = dt2Trading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView6_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView6.RowCellClick
        ' A negative handle means no data row is focused, so no item list is loaded.
        If GridView6.FocusedRowHandle < 0 Then Exit Sub
        RefreshGridBarang(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "BUKTI").ToString)
    End Sub
    ''' <summary>
    ''' Loads the serial rows whose RECNUM_BARANG equals the RECNUM of the chosen item line, in the
    ''' order of their own RECNUM.
    ''' </summary>
    Public Sub RefreshGridSN(sRecnumBarang As String)
        Try
            sSQL = "SELECT * FROM TTRANSFERGUDANGC WHERE RECNUM_BARANG=@RECNUM_BARANG ORDER BY RECNUM"
            da3Trading = New MySqlDataAdapter(sSQL, CN)
            da3Trading.SelectCommand.Parameters.AddWithValue("@RECNUM_BARANG", sRecnumBarang & "")
            cb3Trading = New MySqlCommandBuilder(da3Trading)
            dt3Trading = New DataTable
            da3Trading.Fill(dt3Trading)
            GridControl2.DataSource = dt3Trading
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView1_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles GridView1.RowCellClick
        If GridView1.FocusedRowHandle < 0 Then Exit Sub
        RefreshGridSN(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString)
    End Sub

    ''' <summary>
    ''' Shows a 1-based counter with a trailing dot in ROW_NO, so data row index 2 reads '3.'. Rows
    ''' with a negative source index show the view's row count instead.
    ''' </summary>
    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If column.Name = "ROW_NO" Then
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView6.RowCount.ToString & "."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same numbering to ROW_NO2 in the item view.
    ''' </summary>
    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If column.Name = "ROW_NO2" Then
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same numbering to ROW_NO3 in GridView2.
    ''' </summary>
    Private Sub GridView2_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView2.CustomColumnDisplayText
        Dim column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If column.Name = "ROW_NO3" Then
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView2.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdTerima_Click(sender As Object, e As EventArgs) Handles cmdTerima.Click
        If GridView6.FocusedRowHandle < 0 Then Exit Sub
        If GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "BUKTI").ToString = "" Then Exit Sub
        ' Only notes still in transit can be confirmed, so a note already marked 'Diterima' is
        ' ignored without a message.
        If GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "STATUS").ToString <> "Sedang Dikirim" Then Exit Sub
        If MsgBox("No Nota : " & GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "BUKTI").ToString & vbCrLf & "Apakah anda yakin semua barang telah diterima?", vbQuestion + vbYesNo, "Konfirmasi ke 1") = vbYes Then
            ' A second, OK/Cancel prompt must also be accepted before anything is written.
            If MsgBox("Klik OK bila semua barang telah diterima." & vbCrLf & "Klik Cancel bila belum diterima semua.", vbOKCancel + vbQuestion, "Konfirmasi ke 2") = vbOK Then
                ' Writing the current user into USER_TERIMA makes the note read 'Diterima' on the
                ' next load.
                sSQL = "UPDATE TTRANSFERGUDANGA SET USER_TERIMA='" & MySqlHelper.EscapeString(sUserName & "") & "' WHERE NO_NOTA='" & MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "BUKTI").ToString) & "' "
                ExecuteSQL(sSQL)
                ' Every STATUS_SN row whose BUKTI equals this note gets the destination code KE_GD
                ' in GD. NGD gets whatever GetFieldValue returns from MGUDANG's NAMA column for
                ' that code, with "" passed as the last argument.
                sSQL = "UPDATE STATUS_SN SET GD='" & MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KE_GD").ToString) & "',NGD='" & MySqlHelper.EscapeString(GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KE_GD").ToString) & "'", "NAMA", "").ToString) & "' WHERE BUKTI='" & MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "BUKTI").ToString) & "' "
                ExecuteSQL(sSQL)
                MsgBox("Berhasil dikonfirm..", vbInformation)
                ' The reload keeps the current checkbox filter, so with only chkKirim checked the
                ' confirmed note leaves the list. The item and serial grids are not reloaded here.
                RefreshGrid()
            End If
        End If
    End Sub

    Private Sub frmTransferGudangTerima_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Changing either checkbox re-queries at once, so the list always matches the current pair of
    ''' filters.
    ''' </summary>
    Private Sub chkKirim_CheckedChanged(sender As Object, e As EventArgs) Handles chkKirim.CheckedChanged
        RefreshGrid()
    End Sub

    Private Sub chkTerima_CheckedChanged(sender As Object, e As EventArgs) Handles chkTerima.CheckedChanged
        RefreshGrid()
    End Sub
End Class
