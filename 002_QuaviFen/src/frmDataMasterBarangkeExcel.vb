' Lists item names, barcodes and selling prices from MBARANG in a grid, filtered either by one
' exact group-and-code pair or by an item group and the groups whose initials extend it. The group
' and item code boxes can be typed in or filled from a lookup prompt opened by their button or F1,
' and each change shows the matching name beside the box. Clicking SimpleButton1, or pressing
' Enter in the code box, runs RefreshGrid. SimpleButton3 writes GridView6 to an .xls file chosen
' by the user.
Imports System
Imports System.Data
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports BELREVEX
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports DevExpress.XtraCharts
Public Class frmDataMasterBarangkeExcel
    ''' <summary>
    ''' The table, adapter and command builder are all recreated on each RefreshGrid call, and
    ''' dtRetail is what grdGrid is bound to.
    ''' </summary>
    Private dtRetail As DataTable
    Private daRetail As MySqlDataAdapter
    Private cbRetail As MySqlCommandBuilder

    Private Sub RefreshGrid()
        Try
            Dim klpValues As New List(Of Object)
            sSQL = "SELECT NAMA,BARCODE,HJUAL FROM MBARANG " & vbCrLf
            ' The always-true 1=1 lets every optional filter below begin with AND.
            sSQL += "WHERE 1=1 " + vbCrLf
            ' A filled item code takes priority and matches on the group box too, so an empty
            ' group box only finds items whose KLP is empty.
            If Me.txtKodeBarang.Text <> "" Then
                sSQL += " AND KLP = @KLP AND KODE = @KODE " & vbCrLf
            Else
                If Me.txtKlpBarang.Text <> "" Then
                    ' Takes the selected group's initial, then finds every group whose initial
                    ' starts with it, so a group with initial "A" also covers groups "A1" and
                    ' "A12".
                    Dim sInisial As Object = GetFieldValue("MKLPBARANG", "KODE='" & Me.txtKlpBarang.Text.Replace("\", "\\").Replace("'", "''") & "'", "INISIAL", "")
                    Dim ds As New DataSet
                    Dim daKlp As New MySqlDataAdapter("SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE CONCAT(@INISIAL, '%')", CN)
                    daKlp.SelectCommand.Parameters.AddWithValue("@INISIAL", sInisial.ToString)
                    daKlp.Fill(ds, "MKLPBARANG")
                    ' When no group matches, no KLP filter is added and all items are listed.
                    If ds.Tables("MKLPBARANG").Rows.Count > 0 Then
                        sSQL += " AND KLP IN ( "
                        ' Builds one placeholder per matched group, e.g. three codes give "KLP IN
                        ' ( @KLPIN0,@KLPIN1,@KLPIN2)", and keeps each code in klpValues at the
                        ' same index.
                        For i As Integer = 0 To ds.Tables("MKLPBARANG").Rows.Count - 1
                            sSQL = sSQL & "@KLPIN" & i.ToString
                            klpValues.Add(ds.Tables("MKLPBARANG").Rows(i).Item("KODE"))
                            If i <> ds.Tables("MKLPBARANG").Rows.Count - 1 Then
                                sSQL += ","
                            End If
                        Next
                        sSQL += ")" + vbCrLf
                    End If
                End If
            End If
            sSQL += "ORDER BY NAMA "
            daRetail = New MySqlDataAdapter(sSQL, CN)
            ' Repeats the earlier test so the two parameters are bound only when the SQL contains
            ' them.
            If Me.txtKodeBarang.Text <> "" Then
                daRetail.SelectCommand.Parameters.AddWithValue("@KLP", Me.txtKlpBarang.Text)
                daRetail.SelectCommand.Parameters.AddWithValue("@KODE", Me.txtKodeBarang.Text)
            End If
            ' Binds each placeholder to the code stored at the same index; the list is empty
            ' unless the group filter was built.
            For i As Integer = 0 To klpValues.Count - 1
                daRetail.SelectCommand.Parameters.AddWithValue("@KLPIN" & i.ToString, klpValues(i))
            Next
            cbRetail = New MySqlCommandBuilder(daRetail)
            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            grdGrid.DataSource = dtRetail
        Catch ex As Exception
            ' On any failure the message is shown and the grid keeps whatever it showed before.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' The condition is built as text, so backslashes and quotes in the typed code are escaped
        ' first.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & Me.txtKlpBarang.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                   New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                   New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The prompt returns the row's columns in query order, so index 0 is KODE.
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves on to the item code box instead of searching.
            txtKodeBarang.Focus()
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", _
                               New String() {"Kode", "Inisial", "Kelompok Barang"}, False, New String() {"KODE"}, _
                               New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            End If
        End If
    End Sub

    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        ' Looks up the name by both group and code, since an item is identified by the pair.
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & Me.txtKlpBarang.Text.Replace("\", "\\").Replace("'", "''") & "' AND KODE='" & Me.txtKodeBarang.Text.Replace("\", "\\").Replace("'", "''") & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                          New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                          False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Indexes follow the prompt query's column order NAMA, PN, KLP, KODE; the group is set
            ' before the code so the name lookup uses the new group.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the code box runs the same search as the button.
            SimpleButton1.PerformClick()
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", _
                              New String() {"Nama", "PN", "Kelompok", "Kode"}, _
                              False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            End If
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        RefreshGrid()
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        SaveFileDialog1.Filter = "Files.xls (*.xls)|*.xls"
        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only runs when the user confirms a file name; cancelling exports nothing.
            GridView6.ExportToXls(SaveFileDialog1.FileName)
            MsgBox("Berhasil Export ke Excel...", MsgBoxStyle.Information, "Export")
        End If
    End Sub

End Class
