''' <summary>
''' GL settings in MSYSTEM: the accounts of the current year's profit and loss (LR_BERJALAN) and of
''' retained earnings (LR_DITAHAN), which the balance sheet and the year-end closing need.
''' </summary>
Public Class frmParSysGL

    Private Sub frmParSysGL_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The LEFT JOINs keep the settings row even when a code has no match in MPERKIRAAN, and
        ' the name then shows as empty text.
        Dim ds As DataSet = GetDataSet("MSYSTEM", "SELECT A.LR_BERJALAN,B.KET AS NLR_BERJALAN,A.LR_DITAHAN,C.KET AS NLR_DITAHAN FROM MSYSTEM A " &
                                                  "LEFT JOIN MPERKIRAAN B ON B.KODE=A.LR_BERJALAN LEFT JOIN MPERKIRAAN C ON C.KODE=A.LR_DITAHAN")
        ' Without a settings row the fields stay blank. Otherwise only the first row is read.
        If ds Is Nothing OrElse ds.Tables("MSYSTEM").Rows.Count = 0 Then Exit Sub
        With ds.Tables("MSYSTEM").Rows(0)
            txtLRBerjalan.Text = .Item("LR_BERJALAN").ToString
            txtNamaLRBerjalan.Text = .Item("NLR_BERJALAN").ToString
            txtLRDitahan.Text = .Item("LR_DITAHAN").ToString
            txtNamaLRDitahan.Text = .Item("NLR_DITAHAN").ToString
        End With
    End Sub

    Private Sub frmParSysGL_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            ' F12 clicks Save in code, so it runs the same save handler.
            cmdSimpan.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Both accounts are chosen from the detail accounts (TIPE 1), which carry the amounts.
    ''' </summary>
    Private Sub txtPerkiraan_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtLRBerjalan.ButtonClick, txtLRDitahan.ButtonClick
        ' A cancelled prompt exits and leaves both fields as they were.
        If Not ShowPrompt("Prompt Perkiraan", "SELECT KET,KODE FROM MPERKIRAAN WHERE TIPE='1'", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan"}, True,
                          New String() {"KODE"}, New Integer() {300, 120}, New Boolean() {True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
        ' One handler serves both buttons, and sender tells which field receives the chosen
        ' account.
        If sender Is txtLRBerjalan Then
            ' sValues follows the SELECT order KET,KODE, so index 1 is the code and index 0 is the
            ' name.
            txtLRBerjalan.Text = sValues(1)
            txtNamaLRBerjalan.Text = sValues(0)
        Else
            txtLRDitahan.Text = sValues(1)
            txtNamaLRDitahan.Text = sValues(0)
        End If
    End Sub

    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        ' With no WHERE, every MSYSTEM row gets both codes, stored as the text boxes hold them. A
        ' result of zero or more counts as saved.
        If ExecuteSQLParam("UPDATE MSYSTEM SET LR_BERJALAN=@p0,LR_DITAHAN=@p1", txtLRBerjalan.Text, txtLRDitahan.Text) >= 0 Then
            MsgBox("Data telah disimpan.", MsgBoxStyle.Information, "Pesan")
        End If
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
End Class
