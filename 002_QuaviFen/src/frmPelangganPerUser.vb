' Lists the customers linked in MLOGIN_CUST to a login user chosen from a combo, and lets the
' operator delete links or prepare data for the input dialog. Loading fills the combo, and
' selecting an entry reloads the grid through RefreshGrid. RefreshGrid also runs after each
' delete. The add button refills this session's MPELANGGAN_TEMP rows before opening
' frmPelangganPerUserInput. All queries use the module-level sSQL, rsCMD, rsDA and CN.
Imports MySql.Data.MySqlClient
Imports BELREVEX.CELLULAR

Public Class frmPelangganPerUser
    Public Sub RefreshGrid()
        Try
            sSQL = "SELECT * FROM MLOGIN_CUST WHERE UID=@UID ORDER BY PELANGGAN"

            ' Uppercasing the whole statement also uppercases the parameter name, which still
            ' matches the "@UID" added below.
            rsCMD = New MySqlCommand(sSQL.ToUpper, CN)
            rsCMD.CommandType = CommandType.Text
            ' The value is uppercased too. Selecting the placeholder queries its text as a UID.
            rsCMD.Parameters.AddWithValue("@UID", cboUID.Text.ToUpper)

            rsDA = New MySqlDataAdapter(rsCMD)
            Dim ds As New DataSet
            rsDA.Fill(ds)

            grdGrid.DataSource = ds.Tables(0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Call Me.Close()
    End Sub

    Private Sub frmPelangganPerUser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As DataSet

        ds = GetDataSet("USER", "SELECT UID FROM MLOGIN WHERE UID<>'ADMINISTRATOR' ORDER BY UID")
        ' With no users, the combo keeps its existing items and no selection is set, so the grid
        ' is never loaded here.
        If ds.Tables("USER").Rows.Count > 0 Then
            cboUID.Properties.Items.Clear()
            cboUID.Properties.Items.Add("- Pilih User -")
            For i As Integer = 0 To ds.Tables("USER").Rows.Count - 1
                cboUID.Properties.Items.Add(ds.Tables("USER").Rows(i)("UID").ToString)
            Next
            ' Selecting index 0 fires SelectedIndexChanged, so RefreshGrid runs for the
            ' placeholder.
            cboUID.SelectedIndex = 0
        End If
    End Sub

    Private Sub frmPelangganPerUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Me.Close()
        End If
    End Sub

    Private Sub cboUID_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboUID.SelectedIndexChanged
        RefreshGrid()
    End Sub

    Private Sub cboUID_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cboUID.KeyPress
        ' Swallowing every keystroke limits the combo to its list entries.
        e.Handled = True
    End Sub

    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton3.Click
        ' Index 0 is the placeholder, so its text is shown instead of continuing.
        If cboUID.SelectedIndex = 0 Then
            MsgBox(cboUID.Text, MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Clearing first keeps repeated clicks from duplicating rows. Rows are keyed by sUserName,
        ' not by the combo's user.
        ExecuteSQL("DELETE FROM MPELANGGAN_TEMP WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "'")

        sSQL = "INSERT INTO MPELANGGAN_TEMP(UID,WILAYAH,NWILAYAH,PELANGGAN,NAMA,ALAMAT,SALDO_PIUTANG,PILIH) "
        ' Every customer is copied with PILIH set to 0, and BATAS_KREDIT is stored as
        ' SALDO_PIUTANG.
        sSQL += "SELECT '" & MySqlHelper.EscapeString(sUserName) & "',B.KODE AS WILAYAH,B.NAMA AS NWILAYAH,A.KODE AS PELANGGAN,A.NAMA,CONCAT(AL1,' ',AL2) AS ALAMAT,BATAS_KREDIT AS SALDO_PIUTANG,0 AS PILIH FROM MPELANGGAN A INNER JOIN MKLPPELANGGAN B ON A.KLP=B.KODE"

        ExecuteSQL(sSQL)

        frmPelangganPerUserInput.ShowDialog()
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim Column As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        If Column.Name = "ROW_NO" Then
            ' Data rows are numbered from one, so list index 2 shows "3.". Negative indexes show
            ' the row count.
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
            Else
                e.DisplayText = GridView1.RowCount.ToString + "."
            End If
        End If
    End Sub

    Private Sub repDelete_Click(sender As System.Object, e As System.EventArgs) Handles repDelete.Click
        If MsgBox("Anda yakin ingin menghapus '" + GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "NAMA").ToString + "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") = MsgBoxResult.Yes Then
            ' The UID comes from the combo and PELANGGAN from the focused grid row.
            sSQL = "DELETE FROM MLOGIN_CUST WHERE UID='" & MySqlHelper.EscapeString(cboUID.Text) & "' AND PELANGGAN='" & MySqlHelper.EscapeString(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "PELANGGAN").ToString) & "' "

            ExecuteSQL(sSQL)
            RefreshGrid()
        End If
    End Sub
End Class
