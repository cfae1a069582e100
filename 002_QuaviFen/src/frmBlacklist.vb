' Keeps a list of blacklisted customers in the MBLACKLIST table and shows it in a grid. Loading
' the form fills the grid. Picking a customer from a prompt inserts a row tagged JFORM '1', and
' the grid's delete button removes the focused row's code. Both of these reload the whole table
' afterwards. Each reload replaces the shared adapter, command builder and table fields.
Imports BELREVEX

Public Class frmBlacklist
    Dim dtRetail As DataTable
    Dim daRetail As MySql.Data.MySqlClient.MySqlDataAdapter
    Dim cbRetail As MySql.Data.MySqlClient.MySqlCommandBuilder

    Private Sub RefreshGrid()
        Try
            ' The query reads every row whatever its JFORM, while insert and delete touch only
            ' JFORM '1' rows.
            daRetail = New MySql.Data.MySqlClient.MySqlDataAdapter("SELECT * FROM MBLACKLIST ORDER BY KODE", CELLULAR.CN)
            cbRetail = New MySql.Data.MySqlClient.MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmBlacklist_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmBlacklist_Load(sender As Object, e As EventArgs) Handles Me.Load
        RefreshGrid()
    End Sub

    Private Sub repDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles repDelete.ButtonClick
        Try
            ' The focused row's KODE is escaped before it is joined into the SQL. A row with the
            ' same KODE but another JFORM stays in place.
            CELLULAR.sSQL = "DELETE FROM MBLACKLIST WHERE JFORM='1' AND KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GridView6.GetRowCellValue(GridView6.FocusedRowHandle, "KODE").ToString) & "' "
            CELLULAR.ExecuteSQL(CELLULAR.sSQL)
            RefreshGrid()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' The insert reads sValues(1) as KODE and sValues(0) as NAMA, which matches the NAMA,KODE
        ' order of this query.
        If (ShowPrompt("Prompt Pelanggan", "SELECT NAMA,KODE,AL1,AL2,BATAS_KREDIT FROM MPELANGGAN",
                           "MPELANGGAN", New String() {"Nama", "Kode", "Alamat", "Alamat2", "Saldo Piutang"},
                           False, New String() {"NAMA"}, New Integer() {300, 50, 100, 100, 150},
                           New Boolean() {True, True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "")) Then
            ' When this check returns True, nothing is inserted and no message is shown.
            If Not CELLULAR.bValidFieldValue("MBLACKLIST", "JFORM='1' AND KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValues(1)) & "'") Then
                CELLULAR.sSQL = "INSERT INTO MBLACKLIST(KODE,NAMA,JFORM) VALUES ('" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValues(1)) & "','" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(sValues(0)) & "','1') " & vbNewLine
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                RefreshGrid()
            End If
        End If
    End Sub

    Private Sub GridView6_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView6.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                ' A grid row at list index 2 shows "3.". A negative index shows the row count
                ' instead, so 12 rows give "12.".
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
                Else
                    e.DisplayText = GridView6.RowCount().ToString & "."
                End If
        End Select
    End Sub
End Class
