' Refreshes each serial number in STATUS_SN, optionally narrowed to one item group or one item,
' and shows progress while it runs. The user fills the group and item fields by typing or through
' lookup prompts, which are opened by the edit button or by F1. Each change to a field looks up
' and shows the matching name. SimpleButton1 builds the query from those fields and calls
' UpdateStatusAkhirSN once per SN row, then resets the display.
Imports BELREVEX.CELLULAR
Imports QuaviFen.ModuleProject
Public Class frmProsesRefreshSN

    ''' <summary>
    ''' Doubles single quotes and backslashes so typed text can sit inside a quoted SQL literal,
    ''' e.g. O'Neil becomes O''Neil; Nothing gives an empty string.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return sValue.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub frmProsesRefreshSN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form, the same as SimpleButton2.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmProsesRefreshSN_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SimpleButton1.Click

        ' If the group is empty no WHERE clause is added, and an item code typed without a group
        ' is ignored, so every row of STATUS_SN is processed.
        sSQL = "SELECT * FROM STATUS_SN "
        If txtKlpBarang.Text <> "" And txtKodeBarang.Text = "" Then
            sSQL = sSQL & "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "' "
        End If
        If txtKlpBarang.Text <> "" And txtKodeBarang.Text <> "" Then
            sSQL = sSQL & "WHERE KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "' "
        End If
        Dim dsSN As New DataSet
        dsSN = GetDataSet("SN", sSQL)

        ' With no rows the loop is skipped, but the completion message and reset below still run.
        If dsSN.Tables("SN").Rows.Count > 0 Then
            lblJudulProses.Text = ""
            lblJudulProses.Update()
            PB12.Properties.Minimum = 0
            ' Maximum equals the row count and Step is 1, so one PerformStep per row brings PB12
            ' from 0 to the end.
            PB12.Properties.Maximum = dsSN.Tables("SN").Rows.Count
            PB12.Properties.Step = 1

            PB12.Position = 0

            For i As Integer = 0 To dsSN.Tables("SN").Rows.Count - 1
                PB12.PerformStep()
                PB12.Update()
                lblInfo.Text = dsSN.Tables("SN").Rows(i).Item("SN").ToString
                lblInfo.Update()

                Call UpdateStatusAkhirSN(dsSN.Tables("SN").Rows(i).Item("SN").ToString)

                ' Shows how many rows remain after this one: with 3 rows it shows 2, 1 and then 0.
                lblPersen.Text = CStr(dsSN.Tables("SN").Rows.Count - 1 - i)
                lblPersen.Update()
                ' The loop runs on the UI thread, so this lets the form repaint and respond
                ' between rows.
                Application.DoEvents()

            Next

        End If
        MsgBox("Proses Completed", vbInformation)

        ' Resets the display whether or not any rows were processed.
        PB12.Properties.Minimum = 0
        PB12.Position = 0
        PB12.Update()

        lblJudulProses.Text = ""
        lblJudulProses.Update()
        lblInfo.Text = ""
        lblInfo.Update()
        lblPersen.Text = ""
        lblPersen.Update()

    End Sub

    Private Sub txtKodeBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKodeBarang.EditValueChanged
        ' Runs on every edit of the code and uses the current group too, so the name is found only
        ' when both fields match a row in MBARANG.
        txtNamaBarang.Text = CStr(GetFieldValue("MBARANG", "KLP='" & SqlText(txtKlpBarang.Text) & "' AND KODE='" & SqlText(txtKodeBarang.Text) & "'", "NAMA", ""))
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKlpBarang.EditValueChanged
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If Not ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
        ' Index 1 is the position of KODE in the prompt's select list (NAMA, KODE, INISIAL).
        txtKlpBarang.Text = sValues(1)
    End Sub
    Private Sub txtKlpBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the same prompt as the edit button.
            If Not ShowPrompt("Prompt Kelompok Barang", "SELECT NAMA,KODE,INISIAL FROM MKLPBARANG", "MKLPBARANG", New String() {"Kelompok Barang", "Kode", "Inisial"}, False, New String() {"KODE"}, New Integer() {300, 100, 100}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
            txtKlpBarang.Text = sValues(1)
        End If
    End Sub

    Private Sub txtKodeBarang_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If Not ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
        ' Indexes 2, 3 and 0 match KLP, KODE and NAMA in the prompt's select list; setting the
        ' group first fires its name lookup before the item lookup runs.
        txtKlpBarang.Text = sValues(2)
        txtKodeBarang.Text = sValues(3)
        txtNamaBarang.Text = sValues(0)
    End Sub
    Private Sub txtKodeBarang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 opens the same item prompt as the edit button and fills the same three fields.
            If Not ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

End Class
