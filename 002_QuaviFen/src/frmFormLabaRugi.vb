''' <summary>
''' Layout of the GL profit and loss report (MFORMLABARUGI), which frmLapGLLabaRugi prints in the
''' order URUT1 (group), URUT2 (place in the group). A row is an account copied from MPERKIRAAN, a
''' TOTAL of the accounts whose code at level I_LEVEL lies between DARI and SAMPAI, or a blank
''' SEPARATOR. A new row goes right after the focused one. frmFormNeraca keeps the balance sheet
''' layout (MFORMNERACA) with the same code.
''' </summary>
Public Class frmFormLabaRugi
    Protected sTabel As String = "MFORMLABARUGI"

    Private Sub RefreshGrid()
        Dim ds As DataSet = GetDataSetParam(sTabel, "SELECT URUT1,URUT2,KODE,KET,I_LEVEL,DARI,SAMPAI FROM " & sTabel & " ORDER BY URUT1,URUT2")
        If ds IsNot Nothing Then grdGrid.DataSource = ds.Tables(sTabel)
    End Sub

    Private Function FocusedUrut(ByVal sField As String) As Integer
        Return CInt(GridView1.GetRowCellValue(GridView1.FocusedRowHandle, sField))
    End Function

    ''' <summary>
    ''' Frees the place after the focused row by moving the later rows of its group one place on,
    ''' and returns it in iUrut1, iUrut2; an empty layout starts at group 1, place 1.
    ''' </summary>
    Private Function MakeRoom(ByRef iUrut1 As Integer, ByRef iUrut2 As Integer) As Boolean
        If GridView1.RowCount = 0 Then
            iUrut1 = 1
            iUrut2 = 1
            Return True
        End If
        iUrut1 = FocusedUrut("URUT1")
        iUrut2 = FocusedUrut("URUT2") + 1
        Return ExecuteSQLParam("UPDATE " & sTabel & " SET URUT2=URUT2+1 WHERE URUT1=@p0 AND URUT2>=@p1", iUrut1, iUrut2) >= 0
    End Function

    Private Sub frmFormLabaRugi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshGrid()
    End Sub

    Private Sub frmFormLabaRugi_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the chosen account with its levels and flags from MPERKIRAAN.
    ''' </summary>
    Private Sub cmdPerkiraan_Click(sender As Object, e As EventArgs) Handles cmdPerkiraan.Click
        If Not ShowPrompt("Prompt Perkiraan", "SELECT KET,KODE,I_LEVEL FROM MPERKIRAAN", "MPERKIRAAN", New String() {"Keterangan", "Perkiraan", "Level"}, False,
                          New String() {"KODE"}, New Integer() {300, 120, 60}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then Exit Sub
        Dim iUrut1, iUrut2 As Integer
        If Not MakeRoom(iUrut1, iUrut2) Then Exit Sub
        ExecuteSQLParam("INSERT INTO " & sTabel & "(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN,DARI,SAMPAI,URUT1,URUT2) " &
               "SELECT KODE,IFNULL(KET,''),IFNULL(TIPE,''),IFNULL(I_LEVEL,''),IFNULL(LEVEL1,''),IFNULL(LEVEL2,''),IFNULL(LEVEL3,''),IFNULL(LEVEL4,''),IFNULL(LEVEL5,''),IFNULL(LEVEL6,'')," &
               "IFNULL(KEUANGAN,''),IFNULL(SALDO_NORMAL,''),IFNULL(SUB_PERKIRAAN,''),'','',@p1,@p2 FROM MPERKIRAAN WHERE KODE=@p0", sValues(1), iUrut1, iUrut2)
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' A total needs its title and the range of codes it adds up at the chosen level.
    ''' </summary>
    Private Sub cmdTotal_Click(sender As Object, e As EventArgs) Handles cmdTotal.Click
        If txtKet.Text = "" OrElse txtDari.Text = "" OrElse txtSampai.Text = "" Then
            MsgBox("Isi keterangan, dari dan sampai perkiraan total dahulu.", MsgBoxStyle.Information, "Pesan")
            txtKet.Focus()
            Exit Sub
        End If
        Dim iUrut1, iUrut2 As Integer
        If Not MakeRoom(iUrut1, iUrut2) Then Exit Sub
        ExecuteSQLParam("INSERT INTO " & sTabel & "(KODE,KET,TIPE,I_LEVEL,LEVEL1,LEVEL2,LEVEL3,LEVEL4,LEVEL5,LEVEL6,KEUANGAN,SALDO_NORMAL,SUB_PERKIRAAN,DARI,SAMPAI,URUT1,URUT2) " &
               "VALUES ('TOTAL',@p0,'0',@p1,'','','','','','','','','',@p2,@p3,@p4,@p5)",
               txtKet.Text, CInt(txtLevel.Value).ToString, txtDari.Text, txtSampai.Text, iUrut1, iUrut2)
        txtKet.Text = ""
        txtDari.Text = ""
        txtSampai.Text = ""
        RefreshGrid()
    End Sub

    Private Sub cmdSeparator_Click(sender As Object, e As EventArgs) Handles cmdSeparator.Click
        If GridView1.RowCount = 0 Then
            CreateSeparator(1, 0, sTabel = "MFORMLABARUGI")
        Else
            CreateSeparator(FocusedUrut("URUT1"), FocusedUrut("URUT2"), sTabel = "MFORMLABARUGI")
        End If
        RefreshGrid()
    End Sub

    Private Sub cmdHapus_Click(sender As Object, e As EventArgs) Handles cmdHapus.Click
        If GridView1.RowCount = 0 Then Exit Sub
        If MsgBox("Baris '" & GridView1.GetRowCellValue(GridView1.FocusedRowHandle, "KET").ToString & "' akan di hapus?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Perhatian") <> MsgBoxResult.Yes Then Exit Sub
        ExecuteSQLParam("DELETE FROM " & sTabel & " WHERE URUT1=@p0 AND URUT2=@p1", FocusedUrut("URUT1"), FocusedUrut("URUT2"))
        RefreshGrid()
    End Sub

    Private Sub cmdKeluar_Click(sender As Object, e As EventArgs) Handles cmdKeluar.Click
        Me.Close()
    End Sub
End Class
