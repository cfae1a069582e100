' Lists the current user's rows from MPELANGGAN_TEMP in a grid, optionally filtered by region or
' name, and writes cell edits straight back through a command-built adapter. Two buttons mark all
' or none of those rows as picked. Another copies each picked customer into MLOGIN_CUST for the
' user selected on frmPelangganPerUser, then refreshes that form and closes. RefreshGrid creates
' the adapter and table that SaveGridData later updates, so it must run first; the Activated
' handler does this.
Imports MySql.Data.MySqlClient
Imports BELREVEX

Public Class frmPelangganPerUserInput
    Dim dtRetail As DataTable
    Dim daRetail As MySqlDataAdapter
    Dim cbRetail As MySqlCommandBuilder

    Private Sub RefreshGrid()
        Try

            ' The base filter limits rows to those owned by sUserName; the LIKE clauses below are
            ' appended after it.
            sSQL = "SELECT * FROM MPELANGGAN_TEMP WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "' "

            If txtCari.Text <> "" Then
                ' Index 0 searches NWILAYAH and index 1 searches NAMA; any other index adds no
                ' filter. For example, text "JA" with index 1 appends NAMA LIKE '%JA%'.
                Select Case cboCari.SelectedIndex
                    Case 0
                        sSQL = sSQL & "AND NWILAYAH LIKE '%" & MySqlHelper.EscapeString(txtCari.Text) & "%' "
                    Case 1
                        sSQL = sSQL & "AND NAMA LIKE '%" & MySqlHelper.EscapeString(txtCari.Text) & "%' "
                End Select
            End If

            sSQL = sSQL & "ORDER BY NWILAYAH,NAMA "

            daRetail = New MySqlDataAdapter(sSQL, CN)
            ' The builder derives write commands from this SELECT, which in ADO.NET needs a
            ' primary or unique key in the result.
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)

            GridControl1.DataSource = dtRetail

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub SaveGridData()
        Try
            ' CloseEditor commits the pending cell value and UpdateCurrentRow pushes it into
            ' dtRetail; the database is written only if that succeeds.
            Dim view As DevExpress.XtraGrid.Views.Base.ColumnView = CType(GridControl1.FocusedView, DevExpress.XtraGrid.Views.Base.ColumnView)
            view.CloseEditor()
            If view.UpdateCurrentRow() Then
                Dim cbRetail As New MySqlCommandBuilder(daRetail)

                daRetail.UpdateCommand = cbRetail.GetUpdateCommand()
                ' Update sends only rows whose state changed since the last fill or update.
                daRetail.Update(dtRetail)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmPelangganPerUserInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Each committed row edit is saved at once, so there is no separate save step.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        SaveGridData()
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Select Case e.Column.Name
            Case "ROW_NO"
                ' ROW_NO shows the 1-based position in the data source, so index 0 displays "1.";
                ' a negative index displays the grid's row count instead.
                If e.ListSourceRowIndex >= 0 Then
                    e.DisplayText = (e.ListSourceRowIndex + 1).ToString + "."
                Else
                    e.DisplayText = GridView1.RowCount.ToString + "."
                End If
        End Select
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Marks every row of this user as picked, then reloads the grid so the shown PILIH values
        ' match.
        ExecuteSQL("UPDATE MPELANGGAN_TEMP SET PILIH=1 WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "'")
        RefreshGrid()

    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ExecuteSQL("UPDATE MPELANGGAN_TEMP SET PILIH=0 WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "'")
        RefreshGrid()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloading on every activation picks up changes made while another form had focus.
    ''' </summary>
    Private Sub frmPelangganPerUserInput_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        txtCari.Focus()
        Me.RefreshGrid()
    End Sub

    Private Sub frmPelangganPerUserInput_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        Dim dsX As DataSet
        Dim bTexas As Boolean

        'Check Customer Datagrid Lookup Box
        dsX = GetDataSet("CUST", "SELECT * FROM MPELANGGAN_TEMP WHERE UID='" & MySqlHelper.EscapeString(sUserName) & "' AND PILIH=1")
        If dsX.Tables("CUST").Rows.Count > 0 Then
            For SS As Integer = 0 To dsX.Tables("CUST").Rows.Count - 1
                ' The target user comes from frmPelangganPerUser.cboUID, not sUserName. A row is
                ' inserted only when bValidFieldValue returns False for that UID and customer
                ' pair.
                bTexas = bValidFieldValue("MLOGIN_CUST", "UID='" & MySqlHelper.EscapeString(frmPelangganPerUser.cboUID.Text) & "' AND PELANGGAN='" & MySqlHelper.EscapeString(dsX.Tables("CUST").Rows(SS)("PELANGGAN").ToString) & "'")
                If bTexas = False Then
                    sSQL = "INSERT INTO MLOGIN_CUST(UID,PELANGGAN,NAMA) VALUES " _
                        & "('" & MySqlHelper.EscapeString(frmPelangganPerUser.cboUID.Text) & "','" & MySqlHelper.EscapeString(dsX.Tables("CUST").Rows(SS)("PELANGGAN").ToString) & "','" & MySqlHelper.EscapeString(dsX.Tables("CUST").Rows(SS)("NAMA").ToString) & "')" & vbCrLf

                    ExecuteSQL(sSQL)
                End If
            Next
        End If

        ' The calling form's grid is reloaded so the new rows appear there before this form
        ' closes.
        frmPelangganPerUser.RefreshGrid()

        'Close Form
        Me.Close()

    End Sub

    Private Sub txtCari_EditValueChanged(sender As Object, e As EventArgs) Handles txtCari.EditValueChanged

    End Sub

    Private Sub txtCari_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCari.KeyPress

    End Sub

    Private Sub txtCari_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCari.KeyDown
        ' The search runs only on Enter, not on every keystroke.
        If e.KeyCode = Keys.Enter Then RefreshGrid()
    End Sub
End Class
