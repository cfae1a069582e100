' Moves one item record from its current group to another group, giving it a new code in the
' target group and carrying the change through each table listed in the save handler. The operator
' first picks the source group and item. This can be done by typing codes, which are checked on
' Enter, or through ShowPrompt lookups that return the chosen row in the shared sValues array.
' EditValueChanged handlers refresh the displayed names as the codes change. Choosing the target
' group runs AutoKode, which proposes the next numeric code in that group. The save button
' rewrites the old KLP/KODE pair to the new pair within a transaction on the shared CON
' connection, commits only when every statement reports success, and then recalculates stock for
' the new pair.
Imports MySql.Data.MySqlClient
Imports BELREVEX
Public Class frmGantiKlpBarang

    ''' <summary>
    ''' Every text value that is concatenated into SQL in this form goes through here. Nothing
    ''' becomes an empty string, so the quoted literal still forms as ''. MySqlHelper.EscapeString
    ''' backslash-escapes quotes and backslashes, so a value such as AB'C stays inside its quotes as
    ''' AB\'C.
    ''' </summary>
    Private Function EscapeSql(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

    ''' <summary>
    ''' Closes the form without writing anything. Changes are only made by the save button.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The item name is looked up by the KLP and KODE pair, so the same code under another group
    ''' resolves to a different item. The lookup runs only when the item code changes. Editing the
    ''' group alone leaves this name as it was.
    ''' </summary>
    Private Sub txtKodeBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKodeBarang.EditValueChanged
        txtNamaBarang.Text = GetFieldValue("MBARANG", "KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", "NAMA", "").ToString
    End Sub

    Private Sub txtKlpBarang_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpBarang.EditValueChanged
        ' Shows the source group name, or clears it when the typed code has no match.
        txtNamaKel.Text = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'", "NAMA", "").ToString
    End Sub
    ''' <summary>
    ''' The prompt's column list starts with KODE, so sValues(0) is the chosen group code. Assigning
    ''' it fires txtKlpBarang_EditValueChanged, which fills in the group name.
    ''' </summary>
    Private Sub txtKlpBarang_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpBarang.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                                New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter checks the typed group code. If the field is empty or the code is not found, the
    ''' prompt opens instead. A valid code moves focus on to the item code. After a prompt pick,
    ''' focus stays here, and a second Enter advances it. F1 always opens the prompt.
    ''' </summary>
    Private Sub txtKlpBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' VB's Or evaluates both sides, so the existence query also runs when the field is
            ' empty.
            If txtKlpBarang.Text = "" Or bValidFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpBarang.Text) & "'") = False Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                                New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(0)
                End If
            Else
                txtKodeBarang.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                               New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' When a source group is entered, the prompt lists only that group's items; otherwise it lists
    ''' all items. The column order NAMA, PN, KLP, KODE gives sValues(0)=name, sValues(2)=group and
    ''' sValues(3)=code.
    ''' </summary>
    Private Sub txtBrg_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKodeBarang.ButtonClick
        If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                        New String() {"NAMA"}, New Integer() {350, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' The group is assigned before the code because setting the code fires the name lookup
            ' keyed on both fields. For example, if the field holds group A and the pick is group
            ' B code 00007, this order makes the lookup use B/00007 and not A/00007. The name is
            ' then overwritten directly with the prompt value anyway.
            txtKlpBarang.Text = sValues(2)
            txtKodeBarang.Text = sValues(3)
            txtNamaBarang.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter checks that the group and code pair exists. A valid pair moves focus to the target
    ''' group; otherwise the filtered item prompt opens. F1 always opens the prompt.
    ''' </summary>
    Private Sub txtBrg_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKodeBarang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The check uses both fields, so a code that exists only under a different group
            ' counts as invalid and opens the prompt.
            If txtKodeBarang.Text = "" Or bValidFieldValue("MBARANG", "KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'") = False Then
                If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                            New String() {"NAMA"}, New Integer() {350, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpBarang.Text = sValues(2)
                    txtKodeBarang.Text = sValues(3)
                    txtNamaBarang.Text = sValues(0)
                End If
            Else
                txtKlpGanti.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Barang", "SELECT NAMA,PN,KLP,KODE FROM MBARANG " & IIf(txtKlpBarang.Text <> "", "WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "'", "") & " ", "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, _
                           New String() {"NAMA"}, New Integer() {350, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtKlpBarang.Text = sValues(2)
                txtKodeBarang.Text = sValues(3)
                txtNamaBarang.Text = sValues(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the new code in step with the target group. A blank or unknown group gives an empty
    ''' name, which clears the new code. A recognised group regenerates the code through AutoKode.
    ''' Because of this, each change of target group discards any code shown before.
    ''' </summary>
    Private Sub txtKlpGanti_EditValueChanged(sender As Object, e As EventArgs) Handles txtKlpGanti.EditValueChanged
        txtNamaGanti.Text = GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpGanti.Text) & "'", "NAMA", "").ToString
        If txtNamaGanti.Text = "" Then
            txtKodeGanti.Text = ""
        Else
            AutoKode()
        End If
    End Sub

    ''' <summary>
    ''' Same group prompt as the source side. Assigning the text fires txtKlpGanti_EditValueChanged,
    ''' which produces the new code.
    ''' </summary>
    Private Sub txtKlpGanti_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtKlpGanti.ButtonClick
        If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                                New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtKlpGanti.Text = sValues(0)
        End If
    End Sub

    ''' <summary>
    ''' Enter only validates the code and opens the prompt when it is empty or not found. Unlike the
    ''' source fields, a valid code does not move focus anywhere. F1 always opens the prompt.
    ''' </summary>
    Private Sub txtKlpGanti_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKlpGanti.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtKlpGanti.Text = "" Or bValidFieldValue("MKLPBARANG", "KODE='" & EscapeSql(txtKlpGanti.Text) & "'") = False Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                                New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpGanti.Text = sValues(0)
                End If
            End If
        Else
            If e.KeyCode = Keys.F1 Then
                If ShowPrompt("Prompt Kelompok Barang", "SELECT KODE,INISIAL,NAMA FROM MKLPBARANG", "MKLPBARANG", New String() {"Kode", "Inisial", "Kelompok Barang"}, False, _
                                New String() {"KODE"}, New Integer() {100, 100, 300}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtKlpGanti.Text = sValues(0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both pairs must be filled before anything is written: first the source group and code, then
    ''' the target group and code. Each missing value shows a message and focuses the field to
    ''' complete.
    ''' </summary>
    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        If txtKlpBarang.Text = "" Or txtKodeBarang.Text = "" Then
            MsgBox("Cari barang yang ingin diganti kelompoknya dahulu", vbInformation, "Error")
            txtKodeBarang.Focus()
        Else
            If txtKlpGanti.Text = "" Or txtKodeGanti.Text = "" Then
                MsgBox("Cari Kelompok ganti dahulu", vbInformation, "Error")
                txtKlpGanti.Focus()
            Else
                ' A new connection is assigned to the shared CON and a transaction is begun on it.
                ' The connection is closed after either the commit or the rollback.
                CON = New MySqlConnection(CONNECTION_STRING)
                CON.Open()
                Dim sqlTrans As MySqlTransaction
                ' bResult starts True and is only ever set to False. Every UPDATE below still runs
                ' after an earlier one fails, and the commit decision is made once at the end.
                Dim bResult As Boolean = True
                sqlTrans = CON.BeginTransaction()

                ' Each statement follows the same pattern: SET the new group and code WHERE the
                ' row has the old pair. The master row is changed first, followed by the detail
                ' and transaction tables. A new table that stores item references needs a matching
                ' line here to stay consistent.
                If bExecuteSQL("UPDATE MBARANG SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE MGUDANGDETIL SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE STATUS_SN SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TPERSEDIAANAWALB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TBELIB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TJUALB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TRETURBELIB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TRETURJUALB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TREFUNDBELIB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TREFUNDJUALB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TTERIMARETURB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TGANTIRETURB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TTRANSFERGUDANGB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TADJUSTMENTSTOCKB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                ' The TTUKARSN tables hold two item references. The second pair, KLP2/KODE2, gets
                ' its own statement so that either side of the record is renamed.
                If bExecuteSQL("UPDATE TTUKARSNJUAL SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TTUKARSNJUAL SET KLP2='" & EscapeSql(txtKlpGanti.Text) & "',KODE2='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP2='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE2='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TTUKARSNBELI SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TTUKARSNBELI SET KLP2='" & EscapeSql(txtKlpGanti.Text) & "',KODE2='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP2='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE2='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TPERSEDIAANAWALC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TBELIC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TJUALC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TRETURBELIC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TRETURJUALC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TREFUNDBELIC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TREFUNDJUALC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TTERIMARETURC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TGANTIRETURC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TTRANSFERGUDANGC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TADJUSTMENTSTOCKC SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TRETURBELI2B SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TRETURJUAL2B SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TTERIMARETUR2B SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TGANTIRETUR2B SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                ' The 2B receive and replace return tables also store the returned item in
                ' KLP_RETUR/KODE_RETUR. These statements rename that pair in addition to the main
                ' one updated above.
                If bExecuteSQL("UPDATE TTERIMARETUR2B SET KLP_RETUR='" & EscapeSql(txtKlpGanti.Text) & "',KODE_RETUR='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP_RETUR='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE_RETUR='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TGANTIRETUR2B SET KLP_RETUR='" & EscapeSql(txtKlpGanti.Text) & "',KODE_RETUR='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP_RETUR='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE_RETUR='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TPOTONGNOTA1B SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TPOTONGNOTA2B SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TTERIMAUANGB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TGANTIUANGB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TTUKARTAMBAHB SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TRETURBELI2C SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                If bExecuteSQL("UPDATE TRETURJUAL2C SET KLP='" & EscapeSql(txtKlpGanti.Text) & "',KODE='" & EscapeSql(txtKodeGanti.Text) & "' WHERE KLP='" & EscapeSql(txtKlpBarang.Text) & "' AND KODE='" & EscapeSql(txtKodeBarang.Text) & "'", True, False) = False Then bResult = False
                ' Commits only when every statement reported success. Stock is then recalculated
                ' through sp_HitungStock for the current store sToko and the new pair, after the
                ' commit.
                If bResult = True Then
                    sqlTrans.Commit()
                    ExecuteSQL("CALL sp_HitungStock('" & EscapeSql(sToko) & "','" & EscapeSql(txtKlpGanti.Text) & "','" & EscapeSql(txtKodeGanti.Text) & "')")
                    MsgBox("Kelompok Barang berhasil diganti.", vbInformation, "OK")
                    ' Clearing the fields fires their EditValueChanged handlers, which empty the
                    ' names. Clearing the target group also clears the new code, so the form is
                    ' ready for the next item.
                    txtKlpBarang.Text = "" : txtKodeBarang.Text = "" : txtKlpGanti.Text = "" : txtKodeGanti.Text = ""
                    txtKlpBarang.Focus()
                Else
                    ' On failure, the transaction is rolled back and no message is shown. The
                    ' entered values stay on screen, so the save can be retried.
                    sqlTrans.Rollback()
                End If
                CON.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Proposes the next code in the target group. Only codes made up entirely of digits,
    ''' optionally with a leading minus, match the REGEXP. These are cast to integers, the highest
    ''' is taken, and one is added. IFNULL turns a group with no numeric codes into 0+1. The result
    ''' is padded to five digits: a highest code of 00041 gives 00042, an empty group gives 00001,
    ''' and 99999 gives 100000, since the format only sets a minimum width. Non-numeric codes such
    ''' as A12 are ignored.
    ''' </summary>
    Private Sub AutoKode()
        Try
            Dim sKode As String = "", dsKode As New DataSet
            dsKode = GetDataSet("MBARANG", "SELECT IFNULL(MAX(CAST(KODE AS SIGNED)),0)+1 AS KODE FROM MBARANG WHERE KLP='" & EscapeSql(txtKlpGanti.Text) & "' AND KODE REGEXP '^-?[0-9]+$'")
            ' The fallback sets 00001 when the returned table has no rows.
            If dsKode.Tables("MBARANG").Rows.Count > 0 Then
                txtKodeGanti.Text = CInt(dsKode.Tables("MBARANG").Rows(0).Item("KODE")).ToString("00000")
            Else
                txtKodeGanti.Text = "00001"
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmGantiKlpBarang_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
