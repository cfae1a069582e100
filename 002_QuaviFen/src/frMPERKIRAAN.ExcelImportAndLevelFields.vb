' Imports chart-of-account rows from an Excel workbook into the MPERKIRAAN table and runs the
' form's six level-code boxes. The upload button reads Sheet1 through OLE DB. It skips codes that
' already exist and inserts the rest one statement at a time while the progress bar advances. Each
' level box takes a code either typed in or picked from a prompt query that is the same for every
' box. Setting a box's text fires its EditValueChanged handler, which shows that code's KET next
' to it. The import writes TIPE, KEUANGAN, SALDO_NORMAL and SUB_PERKIRAAN as 0/1 values, and the
' prompt query decodes them back into labels.
Imports BELREVEX.CELLULAR
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports System.IO
Imports DevExpress.XtraEditors.Repository
Partial Public Class frMPERKIRAAN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Imports the workbook named in txtUpload. Rows are inserted one at a time with no
    ''' transaction. If a row throws, for example when CInt meets a blank TIPE or KEUANGAN cell, the
    ''' loop stops at the catch and every row inserted before it stays in the table.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        ' An empty path ends the click before any connection is made, and focus returns to the box
        ' so the user can browse.
        If txtUpload.Text = "" Then
            MsgBox("Cari file excel dahulu", MsgBoxStyle.Exclamation)
            txtUpload.Focus()
            Exit Sub
        End If
        Dim s As String = txtUpload.Text
        Dim da As OleDbDataAdapter
        Dim ds As DataSet
        Dim cnExcel As OleDbConnection
        Try
            Dim fpath As String = txtUpload.Text
            ' Only a sheet literally named Sheet1 is queried. A workbook without that sheet fails
            ' in Fill and ends up in the catch.
            Dim sheet As String = "Sheet1"
            ' ----- Buka koneksi ex cel Dengan VBA/Klo 2010  keatas OLEDB.14.0/Klo  8  OLEDB.4.0
            cnExcel = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source= " + fpath + ";Extended Properties=""Excel 8.0;IMEX=1;HDR=YES;""")

            ' ----- Ambil semua datanya yang ada di Excel Sheet1
            da = New OleDbDataAdapter("select * from [" + sheet + "$]", cnExcel)
            ' The connection uses HDR=YES, so the sheet's first row is taken as headers and data
            ' starts on its second row. IMEX=1 has Jet read mixed-type columns as text. The
            ' columns below are addressed by position, so header names in the sheet do not matter.
            ds = New DataSet()
            ' Fill opens the closed connection itself and closes it afterwards, so the whole sheet
            ' is in memory before the first insert runs.
            da.Fill(ds)


            ' Maximum equals the row count and Step is 1, so the bar reaches 100% on the last row.
            ' For example, 40 rows give 2.5% per row.
            PB1.Text = 0
            PB1.Properties.Step = 1
            PB1.Properties.PercentView = True
            PB1.Properties.Minimum = 0
            PB1.Properties.Maximum = ds.Tables(0).Rows.Count
            For y As Integer = 0 To ds.Tables(0).Rows.Count - 1
                ' The step comes before the existence check, so skipped rows still advance the
                ' bar. Update repaints at once because the loop holds the UI thread.
                PB1.PerformStep()
                PB1.Update()
                ' Column 0 is the code. A row is skipped when bValidFieldValue returns True for
                ' KODE equal to that code. A code repeated later in the same sheet is checked
                ' against the row just inserted.
                If bValidFieldValue("MPERKIRAAN", "KODE='" & SqlText(ds.Tables(0).Rows(y).Item(0).ToString) & "'") Then
                    Continue For
                End If
                ' sSQL is not declared in this method, and each row rebuilds it from this header.
                ' Sheet columns map by position: 0 KODE, 1 KET, 2 TIPE, 3 I_LEVEL, 4 KEUANGAN, 5
                ' SALDO_NORMAL, 6 SUB_PERKIRAAN, 7 to 12 LEVEL1 to LEVEL6. All thirteen values go
                ' in as quoted strings.
                sSQL = "INSERT INTO MPERKIRAAN(KODE,KET,TIPE,I_LEVEL,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6) VALUES("
                sSQL += "'" & SqlText(ds.Tables(0).Rows(y).Item(0).ToString) & "',"
                sSQL += "'" & SqlText(ds.Tables(0).Rows(y).Item(1).ToString) & "',"
                ' Subtraction binds tighter than &, so the shift happens before concatenation. A
                ' sheet TIPE of 1 is stored as '0' and 2 as '1', matching the prompt query where
                ' '0' shows blank and any other value shows Detail. A blank or non-numeric cell
                ' makes CInt throw.
                sSQL += "'" & CInt(ds.Tables(0).Rows(y).Item(2)) - 1 & "',"
                sSQL += "'" & SqlText(ds.Tables(0).Rows(y).Item(3).ToString) & "',"
                ' KEUANGAN gets the same one-based to zero-based shift: sheet 1 becomes '0', shown
                ' as Neraca, and sheet 2 becomes '1', shown as Laba/Rugi.
                sSQL += "'" & CInt(ds.Tables(0).Rows(y).Item(4)) - 1 & "',"
                ' The test ignores case, so D or d gives 0, shown as Debet. Any other text, an
                ' empty cell included, gives 1, shown as Kredit.
                sSQL += "'" & IIf(ds.Tables(0).Rows(y).Item(5).ToString.ToUpper = "D", 0, 1) & "',"
                ' Y or y gives 0, shown as Ya, and anything else gives 1. This is the inverted
                ' encoding the region note describes.
                sSQL += "'" & IIf(ds.Tables(0).Rows(y).Item(6).ToString.ToUpper = "Y", 0, 1) & "',"
                ' The level codes are copied as text. An empty cell reads as DBNull, whose
                ' ToString is an empty string, so the column gets ''.
                sSQL += "'" & SqlText(ds.Tables(0).Rows(y).Item(7).ToString) & "',"
                sSQL += "'" & SqlText(ds.Tables(0).Rows(y).Item(8).ToString) & "',"
                sSQL += "'" & SqlText(ds.Tables(0).Rows(y).Item(9).ToString) & "',"
                sSQL += "'" & SqlText(ds.Tables(0).Rows(y).Item(10).ToString) & "',"
                sSQL += "'" & SqlText(ds.Tables(0).Rows(y).Item(11).ToString) & "',"
                sSQL += "'" & SqlText(ds.Tables(0).Rows(y).Item(12).ToString) & "')"
                ' Each row is committed on its own by ExecuteSQL before the next row is read.
                ExecuteSQL(sSQL)
            Next
            ' This line is reached only when no row threw, so the success message means every row
            ' was either inserted or skipped.
            cnExcel.Close()
            MsgBox("Upload selesai", vbInformation)
        Catch ex As Exception
            ' Any failure, from opening the file to a single insert, ends here and shows only the
            ' exception text.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub GroupControl1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles GroupControl1.Paint

    End Sub

    ''' <summary>
    ''' The browse button on txtUpload picks the workbook path that the upload button later reads.
    ''' </summary>
    Private Sub txtUpload_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtUpload.ButtonClick
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        ' Clearing FileName keeps the previous pick out of the dialog. RestoreDirectory puts the
        ' process's current directory back when the dialog closes.
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Only an OK result replaces the path, so cancelling keeps the old text.
            txtUpload.Text = OpenFileDialog1.FileName
        End If
    End Sub

#Region " catatan: nomor ke-2 itu sub perkiraan ya, jika tidak sub perkiraan beri  nilai = 1 , karena referensi fieldnya memang shebaliknya "
    ''' <summary>
    ''' Opens the account prompt for level 1. The query indents KET by three spaces per level above
    ''' 1, so level 3 gets six spaces and the list reads as a tree, and it turns the stored 0/1
    ''' flags into labels. An I_LEVEL outside 1 to 6 matches no WHEN and yields a NULL KET.
    ''' </summary>
    Private Sub txtLevel1_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLevel1.ButtonClick
        ' The seven header names and seven widths follow the query's column order. The picked code
        ' is read from sValues(1), which lines up with KODE, the query's second column.
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            ' The box is filled only when CekAccountJurnal accepts the code. Setting Text then
            ' fires txtLevel1_EditValueChanged, which shows the name.
            If CekAccountJurnal(sValues(1)) Then txtLevel1.Text = sValues(1)
        End If

    End Sub

    ''' <summary>
    ''' Uses the same prompt and check as level 1 but writes into txtLevel2.
    ''' </summary>
    Private Sub txtLevel2_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLevel2.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If CekAccountJurnal(sValues(1)) Then txtLevel2.Text = sValues(1)
        End If
    End Sub
    Private Sub txtLevel3_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLevel3.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If CekAccountJurnal(sValues(1)) Then txtLevel3.Text = sValues(1)
        End If
    End Sub

    Private Sub txtLevel4_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLevel4.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If CekAccountJurnal(sValues(1)) Then txtLevel4.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same prompt for level 5. As with every level, a rejected or cancelled pick leaves
    ''' the box unchanged.
    ''' </summary>
    Private Sub txtLevel5_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLevel5.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If CekAccountJurnal(sValues(1)) Then txtLevel5.Text = sValues(1)
        End If
    End Sub

    ''' <summary>
    ''' Level 6 is the deepest level the prompt's CASE indents.
    ''' </summary>
    Private Sub txtLevel6_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLevel6.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If CekAccountJurnal(sValues(1)) Then txtLevel6.Text = sValues(1)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs on every edit, typed or prompted. It looks up KET for the row whose KODE equals the box
    ''' text and puts it in txtNamaLevel1, and the code passes through SqlText before it enters the
    ''' filter.
    ''' </summary>
    Private Sub txtLevel1_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtLevel1.EditValueChanged

        txtNamaLevel1.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtLevel1.Text) & "'", "KET", "").ToString
    End Sub

    Private Sub txtLevel2_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtLevel2.EditValueChanged

        txtNamaLevel2.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtLevel2.Text) & "'", "KET", "").ToString
    End Sub
    Private Sub txtLevel3_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtLevel3.EditValueChanged

        txtNamaLevel3.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtLevel3.Text) & "'", "KET", "").ToString
    End Sub
    Private Sub txtLevel4_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtLevel4.EditValueChanged

        txtNamaLevel4.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtLevel4.Text) & "'", "KET", "").ToString
    End Sub
    Private Sub txtLevel5_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtLevel5.EditValueChanged

        txtNamaLevel5.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtLevel5.Text) & "'", "KET", "").ToString
    End Sub
    Private Sub txtLevel6_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles txtLevel6.EditValueChanged

        ' Does the same name lookup for level 6, so its name box follows any change to txtLevel6.
        txtNamaLevel6.Text = GetFieldValue("MPERKIRAAN", "KODE='" & SqlText(txtLevel6.Text) & "'", "KET", "").ToString
    End Sub

    ''' <summary>
    ''' Enter moves focus from code to description and then to the level combo.
    ''' </summary>
    Private Sub txtKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKode.KeyDown
        If e.KeyCode = Keys.Enter Then txtKet.Focus()
    End Sub
    Private Sub txtKet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then cboLevel.Focus()
    End Sub
    ''' <summary>
    ''' cboTipe also hands Enter on to cboLevel.
    ''' </summary>
    Private Sub cboTipe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboTipe.KeyDown
        If e.KeyCode = Keys.Enter Then cboLevel.Focus()
    End Sub
#Region " catatan: nomor ke-2 itu sub perkiraan ya, jika tidak sub perkiraan beri  nilai = 1 , karena referensi fieldnya memang shebaliknya "
    ''' <summary>
    ''' On Enter the level chain stops at the box that matches cboLevel. With level 1 chosen, focus
    ''' jumps to cboKeuangan, and otherwise it moves to txtLevel2. For example, with level 3, Enter
    ''' goes from 1 to 2 to 3 and then to cboKeuangan.
    ''' </summary>
    Private Sub txtLevel1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLevel1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The comparison is on text, so cboLevel must read exactly "1" for the chain to stop
            ' here.
            If cboLevel.Text = "1" Then
                cboKeuangan.Focus()

            Else
                txtLevel2.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 gives keyboard access to the same prompt and CekAccountJurnal check as the box's
            ' button.
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then txtLevel1.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtLevel2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLevel2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Focus stops at level 2 when that level is chosen and goes on to txtLevel3 otherwise.
            If cboLevel.Text = "2" Then
                cboKeuangan.Focus()

            Else
                txtLevel3.Focus()
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then txtLevel2.Text = sValues(1)
            End If
        End If
    End Sub
    Private Sub txtLevel3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLevel3.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Focus stops at level 3 when that level is chosen and goes on to txtLevel4 otherwise.
            If cboLevel.Text = "3" Then
                cboKeuangan.Focus()

            Else
                txtLevel4.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then txtLevel3.Text = sValues(1)
            End If
        End If
    End Sub

    Private Sub txtLevel4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLevel4.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Focus stops at level 4 when that level is chosen and goes on to txtLevel5 otherwise.
            If cboLevel.Text = "4" Then
                cboKeuangan.Focus()

            Else
                txtLevel5.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 here fills txtLevel4, and that change triggers the name lookup for level 4.
            If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, New String() {"KODE"}, New Integer() {390, 100, 40, 70, 70, 80, 90}, New Boolean() {True, True, True, True, True, True, True}, ModulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
                If CekAccountJurnal(sValues(1)) Then txtLevel4.Text = sValues(1)
            End If
        End If
    End Sub
#End Region

End Class
