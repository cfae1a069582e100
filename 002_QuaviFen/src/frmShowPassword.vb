' Copies each MLOGIN row except those with UID 'ADM' into the scratch table MLOGINtemp when the
' form loads, then shows MLOGINtemp read-only in the grid. The scratch table is emptied both
' before it is filled and when the form closes, so it only holds rows while the form is open.
' Escape closes the form.
Imports BELREVEX.CELLULAR
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports MySql.Data.MySqlClient

Public Class frmShowPassword

    Private Sub frmShowPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmShowPassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GridView2.Columns.Clear()

        ' Emptied first so rows left from an earlier opening are not shown twice.
        ExecuteSQL("DELETE FROM MLOGINtemp")

        Dim ds As New DataSet

        sSQL = "SELECT * FROM MLOGIN WHERE UID<>'ADM'"
        ds = GetDataSet("MLOGIN", sSQL)

        If ds.Tables("MLOGIN").Rows.Count > 0 Then
            For i As Integer = 0 To ds.Tables("MLOGIN").Rows.Count - 1
                sSQL = "INSERT INTO MLOGINtemp VALUES ("
                ' Each value is escaped before being quoted into the SQL. The INSERT has no column
                ' list, so it relies on MLOGINtemp having three columns in UID, NAMA, PASS order.
                sSQL = sSQL & "'" & MySqlHelper.EscapeString(ds.Tables("MLOGIN").Rows(i).Item("UID").ToString) & "',"
                sSQL = sSQL & "'" & MySqlHelper.EscapeString(ds.Tables("MLOGIN").Rows(i).Item("NAMA").ToString) & "',"
                sSQL = sSQL & "'" & MySqlHelper.EscapeString(ds.Tables("MLOGIN").Rows(i).Item("PASS").ToString) & "')"
                ExecuteSQL(sSQL)
            Next
        End If

        Dim rsDAbrg As New MySqlDataAdapter("SELECT * FROM MLOGINtemp", CN)
        Dim rsCMDbrg As New MySqlCommandBuilder(rsDAbrg)
        Dim rsDTbrg As New DataTable
        rsDAbrg.Fill(rsDTbrg)
        gridTransaksi.DataSource = rsDTbrg

        ' Columns are addressed by position 0 to 2, so MLOGINtemp needs at least three columns or
        ' this throws.
        GridView2.Columns(0).Width = 150
        GridView2.Columns(1).Width = 350
        GridView2.Columns(2).Width = 300

        ' Together with AllowFocus and AllowEdit below, this makes the grid view-only.
        GridView2.Columns(0).OptionsColumn.ReadOnly = True
        GridView2.Columns(1).OptionsColumn.ReadOnly = True
        GridView2.Columns(2).OptionsColumn.ReadOnly = True

        GridView2.Columns(0).OptionsColumn.AllowFocus = False
        GridView2.Columns(1).OptionsColumn.AllowFocus = False
        GridView2.Columns(2).OptionsColumn.AllowFocus = False

        GridView2.Columns(0).OptionsColumn.AllowEdit = False
        GridView2.Columns(1).OptionsColumn.AllowEdit = False
        GridView2.Columns(2).OptionsColumn.AllowEdit = False

    End Sub

    Private Sub frmShowPassword_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Removes the copied rows once the form is closed.
        ExecuteSQL("DELETE FROM MLOGINtemp")
    End Sub

End Class
