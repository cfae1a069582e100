' Administrator maintenance screen that runs two batch jobs against the CELLULAR database. The
' first runs the query typed into TextEdit1. For each serial number it returns, the job stores the
' next INPOS sequence, stamps TJUALC rows that have no INPOS yet, and calls UpdateStatusAkhirSN.
' The second lets the user pick a tracked item, then rewrites HARGA on every TTRANSFERGUDANGB line
' for that item. Both jobs advance frmProgress by one step per row and close it when done.
Imports BELREVEX

Public Class frmMenuAdministrator
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Dim ds As New DataSet
        ' TextEdit1 holds the SQL text itself, and its result must include an SN column; an empty
        ' result skips the whole job.
        ds = CELLULAR.GetDataSet("SN", TextEdit1.Text)
        If ds.Tables("SN").Rows.Count > 0 Then
            frmProgress.Show(Me)
            frmProgress.Text = "Proses :"
            frmProgress.PB.Properties.Minimum = 0
            ' Maximum equals the row count and each row performs one step, so the bar is full
            ' exactly when the loop ends.
            frmProgress.PB.Properties.Maximum = ds.Tables("SN").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0
            For i As Integer = 0 To ds.Tables("SN").Rows.Count - 1
                Dim sn As String = ds.Tables("SN").Rows(i).Item("SN").ToString
                Dim inpos As String
                ' The value is the highest URUT already stored for this serial plus one: a serial
                ' with URUT 1 to 3 gets 4, and an unseen serial gets 1 through IFNULL.
                inpos = CELLULAR.GetFieldValue("INPOS", "BATAS='" & EscapeSql(sn) & "'", "IFNULL(MAX(URUT),0)+1", "").ToString
                'INSERT INPOS
                CELLULAR.ExecuteSQL("INSERT INTO INPOS(BATAS,URUT) VALUES ('" & EscapeSql(sn) & "','" & EscapeSql(inpos) & "')")
                'UPDATE TJUALC
                CELLULAR.ExecuteSQL("UPDATE TJUALC SET INPOS='" & EscapeSql(inpos) & "' WHERE SN='" & EscapeSql(sn) & "' AND INPOS=''")
                'UPDATE STATUS AKHIR
                Call UpdateStatusAkhirSN(sn)
                'PROGRESS BAR
                frmProgress.lblInfo.Text = sn
                ' Update repaints immediately, because the loop runs on the UI thread and the
                ' label would otherwise stay stale until it finishes.
                frmProgress.lblInfo.Update()
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            MsgBox("Proses selesai.", vbInformation)
            frmProgress.Close()
        End If

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        ' The column order fixes the sValues indices read below: 0 NAMA, 1 PN, 2 KLP, 3 KODE.
        CELLULAR.sSQL = "SELECT NAMA,PN,KLP,KODE FROM MBARANG WHERE TRACKING='2'"
        If ShowPrompt("Prompt Barang", CELLULAR.sSQL, "MBARANG", New String() {"Nama", "PN", "Kelompok", "Kode"}, False, New String() {"NAMA"}, New Integer() {230, 150, 100, 120}, New Boolean() {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' KLP is looked up in MKLPBARANG to show the group name.
            LabelControl8.Text = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" & EscapeSql(sValues(2)) & "'", "NAMA", "").ToString
            LabelControl9.Text = sValues(0)
            txtKLP.Text = sValues(2)
            txtKODE.Text = sValues(3)
        End If
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' Only the item prompt fills these boxes, so an empty one means no item was chosen.
        If txtKLP.Text = "" Or txtKODE.Text = "" Then MsgBox("Pilih barang dahulu.", MsgBoxStyle.Exclamation, "Error") : Exit Sub
        CELLULAR.sSQL = "SELECT * FROM TTRANSFERGUDANGB WHERE KLP='" & EscapeSql(txtKLP.Text) & "' AND KODE='" & EscapeSql(txtKODE.Text) & "' "
        Dim ds As New DataSet
        ds = CELLULAR.GetDataSet("TAB1", CELLULAR.sSQL)
        If ds.Tables("TAB1").Rows.Count > 0 Then
            frmProgress.Show(Me)
            frmProgress.Text = "Proses Hitung Ulang Harga Modal :"
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = ds.Tables("TAB1").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0
            For i As Integer = 0 To ds.Tables("TAB1").Rows.Count - 1
                Dim recnum As String = ds.Tables("TAB1").Rows(i).Item("RECNUM").ToString
                Dim inpos As String = ds.Tables("TAB1").Rows(i).Item("INPOS").ToString
                ' Each transfer line is repriced using its own INPOS value.
                Dim hargamodalakhir As Double = GetHargaModalAkhir(txtKLP.Text, txtKODE.Text, inpos)
                'UPDATE HARGA MODAL DI TTRANSFERGUDANG
                CELLULAR.sSQL = "UPDATE TTRANSFERGUDANGB SET HARGA='" & hargamodalakhir.ToString(Globalization.CultureInfo.InvariantCulture) & "'WHERE RECNUM='" & EscapeSql(recnum) & "' "
                ' The price was formatted with the invariant culture, so 1234.5 is written as
                ' 1234.5, not 1234,5, on a comma-decimal machine.
                CELLULAR.ExecuteSQL(CELLULAR.sSQL)
                'PROGRESS BAR
                frmProgress.lblInfo.Text = ds.Tables("TAB1").Rows(i).Item("NO_NOTA").ToString
                frmProgress.lblInfo.Update()
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            MsgBox("Proses selesai.", vbInformation)
            frmProgress.Close()
        End If
    End Sub

    Private Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        ' Escapes quotes and backslashes so values fit inside the single-quoted literals built
        ' above; Nothing becomes an empty string.
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function
End Class
