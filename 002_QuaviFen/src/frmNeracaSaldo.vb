' Shows the TNERACASALDO rows in a grid sorted by PERKIRAAN, with a net figure of total DEBET
' minus total KREDIT in txtNetto. RefreshGrid reloads the table and then calls HitungTotal; it
' runs on load and after each confirmed deletion. Row editing opens frmNeracaSaldoInput modally,
' after the shared sRecordNumber has been set from the focused row. SQL text goes through the
' shared sSQL variable.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports System.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Repository
Imports BELREVEX.CELLULAR

Public Class frmNeracaSaldo
    ''' <summary>
    ''' The grid binds to this table, and the command builder generates update commands for the
    ''' adapter beside it.
    ''' </summary>
    Dim dtTrading As DataTable
    Dim daTrading As MySqlDataAdapter
    Dim cbTrading As MySqlCommandBuilder

    Public Sub RefreshGrid()
        Try

            ' Each refresh builds a new adapter and table, so earlier unsaved grid edits are
            ' discarded.
            daTrading = New MySqlDataAdapter("SELECT * FROM TNERACASALDO ORDER BY PERKIRAAN", CN)
            cbTrading = New MySqlCommandBuilder(daTrading)
            dtTrading = New DataTable
            daTrading.Fill(dtTrading)
            grdGrid.DataSource = dtTrading
            HitungTotal()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub HitungTotal()
        Try
            ' IFNULL makes an empty table give 0. For example, debits of 500 and credits of 200
            ' give 300.
            sSQL = "SELECT IFNULL(SUM(DEBET),0)-IFNULL(SUM(KREDIT),0) AS NETTO FROM TNERACASALDO "
            Dim dsTotal As New DataSet
            dsTotal = GetDataSet("TNERACASALDO", sSQL)

            ' Any error here is swallowed, so txtNetto keeps its previous value.
            If dsTotal.Tables("TNERACASALDO").Rows.Count > 0 Then
                txtNetto.Value = CDec(CDbl(dsTotal.Tables("TNERACASALDO").Rows(0)("NETTO")))
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmNeracaSaldo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmNeracaSaldo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub

    Private Sub DeleteGrid()
        ' Deletion runs only when the view counts more than one row.
        If GridView1.RowCount > 1 Then
            ' The new-item row has no stored RECNUM, so there is nothing to delete.
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then Exit Sub

            If MsgBox("Apakah anda yakin ingin menghapus pembayaran ini?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Message") = MsgBoxResult.Yes Then
                ' CInt forces RECNUM to a number before it is concatenated into the statement.
                sSQL = "DELETE FROM TNERACASALDO WHERE RECNUM=" & CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM")) & " "
                ExecuteSQL(sSQL)
                RefreshGrid()
            End If
        End If
    End Sub


    Private Sub GridView1_InvalidRowException(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.InvalidRowExceptionEventArgs) Handles GridView1.InvalidRowException
        ' NoAction suppresses the grid's default error prompt for an invalid row.
        e.ExceptionMode = ExceptionMode.NoAction
    End Sub

    Private Sub GridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If GridView1.RowCount <= 0 Then Exit Sub

        If e.KeyCode = Keys.Delete Then
            DeleteGrid()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape discards pending edits in the row. Escape on the form itself closes the form.
            GridView1.CancelUpdateCurrentRow()
        End If

    End Sub

    Private Sub GridView1_CustomColumnDisplayText(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim Column = e.Column

        ' The display number is the zero-based source index plus one, so index 0 shows "1.". A
        ' negative index shows the current row count instead.
        If Column.Name = "ROW_NO" Then
            If e.ListSourceRowIndex >= 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
            Else
                e.DisplayText = GridView1.RowCount.ToString + "."
            End If
        End If
    End Sub

    Private Sub GridView1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles GridView1.FocusedRowChanged
        Try

            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then
                lblNamaPerkiraan.Text = ""
            Else
                ' Looks up KET in MPERKIRAAN using the escaped PERKIRAAN code, with an empty
                ' default. Errors are ignored, so the label keeps its old text.
                lblNamaPerkiraan.Text = GetFieldValue("MPERKIRAAN", "KODE='" & MySqlHelper.EscapeString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "PERKIRAAN").ToString) & "'", "KET", "").ToString
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub reLookFaktur_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repImei.ButtonClick
        ' An empty sRecordNumber marks the new-item row; otherwise it holds that row's RECNUM. The
        ' grid is not reloaded after the dialog closes.
        If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then sRecordNumber = "" Else sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
        frmNeracaSaldoInput.ShowDialog()
        grdGrid.Focus()
    End Sub

    Private Sub reLookFaktur_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles repImei.KeyDown
        ' F1 and Enter take the same path.
        If e.KeyCode = Keys.F1 Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then sRecordNumber = "" Else sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            frmNeracaSaldoInput.ShowDialog()

        ElseIf e.KeyCode = Keys.Enter Then
            If GridView1.IsNewItemRow(GridView1.FocusedRowHandle) Then sRecordNumber = "" Else sRecordNumber = GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "RECNUM").ToString
            frmNeracaSaldoInput.ShowDialog()
        End If
        grdGrid.Focus()
    End Sub

    Private Sub repDelete_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        ' Uses the same confirmation and reload as the Delete key.
        DeleteGrid()
    End Sub

End Class
