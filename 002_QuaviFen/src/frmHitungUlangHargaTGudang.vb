' Recalculates the price and total of warehouse-transfer detail rows in TTRANSFERGUDANGB. The user
' either picks one item through a prompt, which fills the group and code boxes, or ticks
' CheckEdit1 to target every row whose HARGA is zero. The process button loads the matching rows
' ordered by NO_NOTA, gets a price for each from GetHargaModalAkhir using the row's KLP, KODE and
' INPOS, and writes HARGA and TOTAL back by RECNUM while a progress form advances. Query text
' passes through the shared sSQL, and prompt results arrive in sValues.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient

Public Class frmHitungUlangHargaTGudang

    Private Sub frmHitungUlangHargaTGudang_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        sSQL = "SELECT NAMA,PN,KLP,KODE FROM MBARANG WHERE TRACKING='2'"
        ' The prompt's results follow the query's column order: sValues(0) is NAMA, sValues(2) is
        ' KLP and sValues(3) is KODE. The group name shown comes from MKLPBARANG, with an empty
        ' string as the default.
        If ShowPrompt("Prompt Barang", sSQL, "MBARANG", {"Nama", "PN", "Kelompok", "Kode"}, False, {"NAMA"}, {230, 150, 100, 120}, {True, True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            LabelControl8.Text = GetFieldValue("MKLPBARANG", "KODE='" & SqlText(sValues(2)) & "'", "NAMA", "").ToString
            LabelControl9.Text = sValues(0)
            txtKLP.Text = sValues(2)
            txtKODE.Text = sValues(3)
        End If
    End Sub

    Private Sub SimpleButton3_Click(sender As Object, e As EventArgs) Handles SimpleButton3.Click
        ' An item must be chosen only when the zero-price mode is off.
        If CheckEdit1.Checked = False Then
            If txtKLP.Text = "" Or txtKODE.Text = "" Then
                MsgBox("Pilih barang dahulu.", vbExclamation + vbOKOnly, "Error")
                Exit Sub
            End If
        End If


        sSQL = "SELECT * FROM TTRANSFERGUDANGB "
        If CheckEdit1.Checked Then
            sSQL = sSQL & "WHERE HARGA='0' ORDER BY NO_NOTA "
        Else
            sSQL = sSQL & "WHERE KLP='" & SqlText(txtKLP.Text) & "' AND KODE='" & SqlText(txtKODE.Text) & "' ORDER BY NO_NOTA "
        End If
        Dim rs As New DataSet
        rs = GetDataSet("TAB1", sSQL)
        ' If no rows match, nothing is updated and no message is shown.
        If rs.Tables("TAB1").Rows.Count > 0 Then
            'progress bar---------------------------------------------
            frmProgress.Show(Me)
            frmProgress.Text = "Proses Hitung Ulang Harga Modal :"
            frmProgress.PB.Properties.Minimum = 0
            ' Because the maximum equals the row count, one PerformStep per row fills the bar
            ' exactly.
            frmProgress.PB.Properties.Maximum = rs.Tables("TAB1").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0
            '---------------------------------------------------------
            For j As Integer = 0 To rs.Tables("TAB1").Rows.Count - 1
                Dim recn As String = rs.Tables("TAB1").Rows(j)("RECNUM").ToString
                Dim inpos As String = rs.Tables("TAB1").Rows(j)("INPOS").ToString
                Dim hb As Double = GetHargaModalAkhir(rs.Tables("TAB1").Rows(j)("KLP").ToString, rs.Tables("TAB1").Rows(j)("KODE").ToString, inpos)
                ' Invariant culture keeps the decimal point as "." under any locale. For example,
                ' 1234.5 is written as 1234.5, not 1234,5. TOTAL is computed by the database as
                ' QTY times the same price.
                sSQL = "UPDATE TTRANSFERGUDANGB SET HARGA='" & hb.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',TOTAL=QTY*" & hb.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE RECNUM='" & SqlText(recn) & "' "
                ExecuteSQL(sSQL)
                '-------------------------------------progress bar 
                frmProgress.lblInfo.Text = rs.Tables("TAB1").Rows(j)("NO_NOTA").ToString
                ' Update forces a repaint, because the loop keeps the UI thread busy.
                frmProgress.lblInfo.Update()
                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next
            MsgBox("Proses selesai.", vbOKOnly + vbInformation)
            ' The progress form stays open until the completion message is dismissed.
            frmProgress.Close()
        End If
    End Sub

    Private Sub frmHitungUlangHargaTGudang_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub frmHitungUlangHargaTGudang_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' These are cleared so the form starts with no item selected when it is shown again.
        LabelControl8.Text = ""
        LabelControl9.Text = ""
        txtKLP.Text = ""
        txtKODE.Text = ""
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string. Other input is escaped by MySqlHelper.EscapeString so it
    ''' can sit inside the single-quoted literals above.
    ''' </summary>
    Private Function SqlText(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(s)
    End Function
End Class
