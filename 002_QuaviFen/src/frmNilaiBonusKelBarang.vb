' Shows the product-group table in an editable grid and writes each committed row edit straight
' back to the database. Loading the form fills the grid, and the grid's row-updated event pushes
' the changed table through the adapter. Escape closes the form only when no cell is being edited.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid.Views.Base


Public Class frmNilaiBonusKelBarang
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    Dim bEdit As Boolean = False
    Dim iLastRow As Integer = 0

    Private Sub RefreshGrid(bCari As Boolean)
        Try
            ' Names are indented three spaces per level above SUB_INDEX 2, so SUB_INDEX 4 gets six
            ' spaces; other values give a null NAMA.
            CELLULAR.sSQL = "SELECT CASE WHEN SUB_INDEX=2 THEN NAMA WHEN SUB_INDEX=3 THEN CONCAT('   ',NAMA) WHEN SUB_INDEX=4 THEN CONCAT('      ',NAMA) WHEN SUB_INDEX=5 THEN CONCAT('         ',NAMA) WHEN SUB_INDEX=6 THEN CONCAT('            ',NAMA) WHEN SUB_INDEX=7 THEN CONCAT('               ',NAMA) END AS NAMA,INISIAL,KODE,NILAI_BONUS FROM MKLPBARANG"
            daRetail = New MySqlDataAdapter(CELLULAR.sSQL, CELLULAR.CN)
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
            ' iLastRow stays 0 in the shown code, so focus returns to the first row.
            GridView6.FocusedRowHandle = iLastRow
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub SaveGridData()
        Try
            Dim View As ColumnView = grdGrid.FocusedView
            View.CloseEditor()
            ' When the row fails validation, UpdateCurrentRow returns false and nothing is saved.
            If View.UpdateCurrentRow() Then
                Dim sqlInsert As New MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = sqlInsert.GetUpdateCommand
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub GridView6_RowUpdated(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        SaveGridData()

    End Sub

    Private Sub frmNilaiBonusKelBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' While a cell is being edited, Escape is left to the editor and the form stays open.
            If GridView6.IsEditing = True Then
                Exit Sub
            End If
            Me.Close()
        End If
    End Sub

    Private Sub frmNilaiBonusKelBarang_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid(False)
    End Sub
End Class
