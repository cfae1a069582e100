' Lists serial-number rows from STATUS_SN whose MK is 'M', joined to MBARANG for the item name,
' shows them in GridView1 and can export that view to an .xls file. RefreshGrid is the one loader:
' SimpleButton3 and Enter in txtCari call it, and it reads txtCari and txtGD when it runs. txtGD
' can be filled from a MGUDANG prompt limited by the same MLOGIN_GD rules that RefreshGrid checks:
' setting "0", a user other than ADMINISTRATOR, and no 'SG' row for that user. The shared sSQL
' string is rebuilt from scratch each time, so no query text is carried over between calls.
Imports BELREVEX.CELLULAR
Public Class frmLapPersediaanGudang
    ''' <summary>
    ''' These three objects are replaced with new instances on every RefreshGrid, and the grid is
    ''' bound to the newest dtRetail.
    ''' </summary>
    Dim dtRetail As DataTable
    Dim daRetail As MySql.Data.MySqlClient.MySqlDataAdapter
    Dim cbRetail As MySql.Data.MySqlClient.MySqlCommandBuilder

    Private Sub RefreshGrid()
        ' A typed GD code is accepted if the user has an MLOGIN_GD row for that code or a GD='SG'
        ' row. Otherwise the sub exits before the progress form opens, and the grid keeps its
        ' earlier rows.
        If Not txtGD.Text = "" Then
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", , "MLOGIN_GD").ToString = "0" Then '0->Setiap User punya GD masing2 Hak Akses
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "UID='" & sUserName & "' AND GD='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtGD.Text) & "'") = False Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                                MsgBox("Gudang tidak terdaftar untuk user '" & sUserName & "'", MsgBoxStyle.Information, "Perhatian")
                                txtGD.Focus()
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' The progress form is opened before the Try and closed after the Catch, so it also closes
        ' when the query fails and the error box has been shown.
        Call frmProgress2.Show()
        Try
            ' Each fragment ends with vbCrLf and is appended in a fixed order: the WHERE base,
            ' then AND filters, then ORDER BY. New filters must go before the ORDER BY line.
            sSQL = "SELECT A.SN,B.NAMA,A.HARGA,A.BUKTI,A.TGL,A.GD FROM STATUS_SN A INNER JOIN MBARANG B ON A.KLP=B.KLP AND A.KODE=B.KODE WHERE A.MK='M' " & vbCrLf

            If txtCari.Text <> "" Then
                ' The same @cari placeholder is used for both columns. Its value is wrapped in
                ' percent signs below, so "abc" becomes "%abc%" and matches any SN or item name
                ' that contains abc.
                sSQL &= "AND (A.SN LIKE @cari OR B.NAMA LIKE @cari) " & vbCrLf
            End If

            If Not txtGD.Text = "" Then
                sSQL &= "AND A.GD=@gd " & vbCrLf
            Else
                ' With no GD typed, a restricted user sees only the warehouses listed for them in
                ' MLOGIN_GD. ADMINISTRATOR, users with an 'SG' row, multi-branch mode and any
                ' other setting value see every GD.
                If bMultiCabang = False Then
                    If GetFieldValue("MSYSTEM", , "MLOGIN_GD").ToString = "0" Then '0->Setiap User punya GD masing2 Hak Akses
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                                sSQL &= "AND A.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "') " & vbCrLf
                            End If
                        End If
                    End If
                End If
            End If
            sSQL &= "ORDER BY B.NAMA,A.TGL DESC " & vbCrLf

            daRetail = New MySql.Data.MySqlClient.MySqlDataAdapter(sSQL, CN)
            ' Parameters are added under the same conditions as the placeholders at 29 and 33. The
            ' two pairs of tests must stay in step, or the command will reference an undefined
            ' parameter or carry an unused one.
            If txtCari.Text <> "" Then
                daRetail.SelectCommand.Parameters.AddWithValue("@cari", "%" & txtCari.Text & "%")
            End If
            If Not txtGD.Text = "" Then
                daRetail.SelectCommand.Parameters.AddWithValue("@gd", txtGD.Text)
            End If
            cbRetail = New MySql.Data.MySqlClient.MySqlCommandBuilder(daRetail)

            dtRetail = New DataTable
            daRetail.Fill(dtRetail)
            GridControl1.DataSource = dtRetail
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
        Call frmProgress2.Close()
    End Sub

    Private Sub GridView1_CustomColumnDisplayText(sender As Object, e As DevExpress.XtraGrid.Views.Base.CustomColumnDisplayTextEventArgs) Handles GridView1.CustomColumnDisplayText
        Dim Col As DevExpress.XtraGrid.Columns.GridColumn = e.Column
        ' The NUM column shows a 1-based number, so list index 0 displays "1.". A negative index
        ' has no data-source row and shows the view's RowCount instead.
        If Col.Name = "NUM" Then
            If Not e.ListSourceRowIndex < 0 Then
                e.DisplayText = (e.ListSourceRowIndex + 1).ToString & "."
            Else
                e.DisplayText = GridView1.RowCount.ToString & "."
            End If
        End If
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    Private Sub txtCari_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCari.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshGrid()
        End If
    End Sub

    Private Sub frmLapPersediaanGudang_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        Call RefreshGrid()
    End Sub

    Private Sub SimpleButton4_Click(sender As Object, e As EventArgs) Handles SimpleButton4.Click
        ' The filter offers only .xls files, and a success message appears only after the user
        ' confirms the dialog.
        SaveFileDialog1.Filter = "Files.xls (*.xls)|*.xls"
        SaveFileDialog1.RestoreDirectory = True
        If (SaveFileDialog1.ShowDialog = DialogResult.OK) Then
            GridView1.ExportToXls(SaveFileDialog1.FileName)
            MsgBox("Berhasil Export ke Excel...", MsgBoxStyle.Information, "Export")
        End If
    End Sub

    Private Sub txtGD_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtGD.ButtonClick
        ' Rows whose TIPE is NULL count as '0', so they are included. In multi-branch mode the
        ' list is limited to CABANG = sToko unless bAdaToko is set.
        sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
        If bMultiCabang = False Then
            If GetFieldValue("MSYSTEM", , "MLOGIN_GD").ToString = "0" Then '0->Setiap User punya GD masing2 Hak Akses
                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                    If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                        sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                    End If
                End If
            End If
        Else
            If bAdaToko = False Then
                sSQL &= "AND CABANG='" & sToko & "' "
            End If
        End If

        ' The query selects NAMA, AL1 and KODE in that order, so sValues(2) is the chosen KODE.
        If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            txtGD.Text = sValues(2)
        End If
    End Sub

    Private Sub txtGD_KeyDown(sender As Object, e As KeyEventArgs) Handles txtGD.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter triggers SimpleButton1's click handler, while F1 opens the same warehouse
            ' prompt as the edit button. Both copies of the query must be changed together.
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT NAMA,AL1,KODE FROM MGUDANG WHERE IFNULL(TIPE,'0')<>'1' "
            If bMultiCabang = False Then
                If GetFieldValue("MSYSTEM", , "MLOGIN_GD").ToString = "0" Then '0->Setiap User punya GD masing2 Hak Akses
                    If sUserName.ToUpper <> "ADMINISTRATOR" Then
                        If bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" & sUserName & "'") = False Then
                            sSQL &= "AND KODE IN (SELECT GD FROM MLOGIN_GD WHERE UID='" & sUserName & "')"
                        End If
                    End If
                End If
            Else
                If bAdaToko = False Then
                    sSQL &= "AND CABANG='" & sToko & "' "
                End If
            End If

            If ShowPrompt("Prompt Gudang", sSQL, "MGUDANG", New String() {"Nama", "Alamat", "Kode"}, True, {"KODE"}, {250, 230, 100}, {True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                txtGD.Text = sValues(2)
            End If
        End If
    End Sub

    Private Sub txtGD_EditValueChanged(sender As Object, e As EventArgs) Handles txtGD.EditValueChanged
        ' Each edit looks up the warehouse name again. The code is escaped before it is placed
        ' inside the quoted filter.
        txtNamaGD.Text = GetFieldValue("MGUDANG", "KODE='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(txtGD.Text) & "'", "NAMA").ToString
    End Sub

    Private Sub frmLapPersediaanGudang_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form, the same as SimpleButton2.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
