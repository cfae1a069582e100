' Shows the rows of MPECAHAN in an editable grid and writes each edited row back to the database.
' The user may first pick an item from MBARANG (TRACKING=4) through a prompt, which fills the
' group, code and name boxes. The search button then reloads the grid, filtered to that group and
' code when a name is present. RefreshGrid creates the adapter and table that SaveGridData later
' reuses, so saving depends on a load having happened first.
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports BELREVEX.CELLULAR
Public Class frmUpdateHPPElektrik
    ''' <summary>
    ''' The grid's table is replaced on each load, so its rows are reread from the database every
    ''' time.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder
    Dim bEdit As Boolean = False

    Private Sub RefreshGrid(ByVal bCari As Boolean)
        Try
            sSQL = "SELECT A.* FROM MPECAHAN A " & vbCrLf
            ' The name box decides whether to filter, but the filter values come from the group
            ' and code boxes, which the item prompt fills together.
            If txtNamaBarang.Text <> "" Then
                sSQL = sSQL + "WHERE A.KLP=@KLP AND A.KODE=@KODE " & vbCrLf
            End If
            sSQL = sSQL + "ORDER BY A.RECNUM " & vbCrLf
            daRetail = New MySqlDataAdapter(sSQL, CN)
            If txtNamaBarang.Text <> "" Then
                daRetail.SelectCommand.Parameters.AddWithValue("@KLP", txtKlpBarang.Text)
                daRetail.SelectCommand.Parameters.AddWithValue("@KODE", txtKodeBarang.Text)
            End If
            ' The builder attaches to the adapter so it can derive update commands from this
            ' SELECT.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GridView6_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView6.RowUpdated
        SaveGridData()
    End Sub

    Private Sub SaveGridData()
        Try
            Dim vi As DevExpress.XtraGrid.Views.Base.ColumnView = DirectCast(grdGrid.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            vi.CloseEditor()
            ' The database is written only when the row passes validation. Update then sends every
            ' changed row of the whole table.
            If vi.UpdateCurrentRow() Then
                Dim cbDetail As New MySqlCommandBuilder(daRetail)
                daRetail.UpdateCommand = cbDetail.GetUpdateCommand
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        RefreshGrid(False)
        GridView6.Focus()
    End Sub

    Private Sub txtNamaBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtNamaBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG WHERE TRACKING=4", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, True, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The indexes follow the prompt's SELECT column order: 0 NAMA, 2 KLP, 3 KODE. PN (1)
            ' is not used.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtNamaBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNamaBarang.KeyDown
        ' Enter does nothing here. Only F1 opens the same prompt as the edit button.
        If e.KeyCode = Keys.Enter Then
            Return
        End If
        If (e.KeyCode = Keys.F1) Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG WHERE TRACKING=4", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, True, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    Private Sub frmUpdateHPPElektrik_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
