Imports DevExpress.XtraEditors

''' <summary>
''' Sets the journal accounts of one item group in MKLPBARANG, or of every group when the code is
''' "#ALL". Each account box opens the chart-of-accounts picker and shows the account's name beside
''' it. frmSettingAkunMaster fills the boxes and shows this window.
''' </summary>
Public Class setingAkunKelBarang

    ''' <summary>
    ''' The MKLPBARANG column of each account box, in box order (txtAccount1 is AC_PERSEDIAAN).
    ''' </summary>
    Private ReadOnly sKolom() As String = {"AC_PERSEDIAAN", "AC_PENJUALAN", "AC_HPPJUAL", "AC_RETURBELI", "AC_RETURJUAL", "AC_ADJUSTMENT",
                                           "AC_SERVICE", "AC_HPPBAHAN", "AC_REFUNDBELI", "AC_REFUNDJUAL", "AC_TUKARBELI", "AC_TUKARJUAL"}

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Function AccountBoxes() As ButtonEdit()
        Return {txtAccount1, txtAccount2, txtAccount3, txtAccount4, txtAccount5, txtAccount6, txtAccount7, txtAccount8, txtAccount9, txtAccount10, txtAccount11, txtAccount12}
    End Function

    Private Function NamaBoxes() As TextEdit()
        Return {txtNamaAccount1, txtNamaAccount2, txtNamaAccount3, txtNamaAccount4, txtNamaAccount5, txtNamaAccount6, txtNamaAccount7, txtNamaAccount8, txtNamaAccount9, txtNamaAccount10, txtNamaAccount11, txtNamaAccount12}
    End Function

    Private Sub setingAkunKelBarang_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the twelve accounts to the group, or to every group for "#ALL", and refreshes the
    ''' list of the settings window before closing.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        Try
            Dim sSet As New List(Of String)
            Dim oNilai As New List(Of Object)
            For i As Integer = 0 To sKolom.Length - 1
                sSet.Add(sKolom(i) & "=@p" & i)
                oNilai.Add(AccountBoxes()(i).Text)
            Next
            oNilai.Add(txtKode.Text)
            ExecuteSQLParam("UPDATE MKLPBARANG SET " & String.Join(",", sSet) & If(txtKode.Text = "#ALL", "", " WHERE KODE=@p" & sKolom.Length), oNilai.ToArray())
            frmSettingAkunMaster.RefreshKelBarang()
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' The chart-of-accounts picker; the chosen code is kept only when CekAccountJurnal accepts it.
    ''' </summary>
    Private Sub txtAccount_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtAccount1.ButtonClick, txtAccount2.ButtonClick, txtAccount3.ButtonClick, txtAccount4.ButtonClick, txtAccount5.ButtonClick, txtAccount6.ButtonClick, txtAccount7.ButtonClick, txtAccount8.ButtonClick, txtAccount9.ButtonClick, txtAccount10.ButtonClick, txtAccount11.ButtonClick, txtAccount12.ButtonClick
        If ShowPrompt("Prompt Perkiraan", "SELECT CASE WHEN I_LEVEL=1 THEN KET WHEN I_LEVEL=2 THEN CONCAT('   ',KET) WHEN I_LEVEL=3 THEN CONCAT('      ',KET) WHEN I_LEVEL=4 THEN CONCAT('         ',KET) WHEN I_LEVEL=5 THEN CONCAT('            ',KET) WHEN I_LEVEL=6 THEN CONCAT('               ',KET) END AS KET,KODE,I_LEVEL,CASE WHEN TIPE='0' THEN '' ELSE 'Detail' END AS TIPE,CASE WHEN KEUANGAN='0' THEN 'Neraca' ELSE 'Laba/Rugi' END AS KEUANGAN,CASE WHEN SALDO_NORMAL='0' THEN 'Debet' ELSE 'Kredit' END AS SALDO_NORMAL,CASE WHEN SUB_PERKIRAAN='0' THEN 'Ya' ELSE 'Tidak' END AS SUB_PERKIRAAN FROM MPERKIRAAN ", "MPERKIRAAN", {"Keterangan", "Perkiraan", "Level", "Tipe", "Keuangan", "Saldo Normal", "Sub Perkiraan"}, True, {"KODE"}, {390, 100, 40, 70, 70, 80, 90}, {True, True, True, True, True, True, True}, enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") Then
            If ModuleProject.CekAccountJurnal(sValues(1)) Then CType(sender, ButtonEdit).Text = sValues(1)
        End If
    End Sub

    Private Sub txtAccount_EditValueChanged(sender As Object, e As EventArgs) Handles txtAccount1.EditValueChanged, txtAccount2.EditValueChanged, txtAccount3.EditValueChanged, txtAccount4.EditValueChanged, txtAccount5.EditValueChanged, txtAccount6.EditValueChanged, txtAccount7.EditValueChanged, txtAccount8.EditValueChanged, txtAccount9.EditValueChanged, txtAccount10.EditValueChanged, txtAccount11.EditValueChanged, txtAccount12.EditValueChanged
        Dim i As Integer = Array.IndexOf(AccountBoxes(), sender)
        NamaBoxes()(i).Text = NamaAkun("SELECT KET FROM MPERKIRAAN WHERE KODE=@p0", AccountBoxes()(i).Text)
    End Sub

    ''' <summary>The name that the query finds for the account code, or "" when there is none.</summary>
    Friend Shared Function NamaAkun(ByVal sQuery As String, ByVal sKode As String) As String
        Dim ds As DataSet = GetDataSetParam("AKUN", sQuery, sKode)
        If ds Is Nothing OrElse ds.Tables("AKUN").Rows.Count = 0 Then Return ""
        Return ds.Tables("AKUN").Rows(0)(0).ToString
    End Function

    ''' <summary>
    ''' The boxes are emptied on every close, so "#ALL" starts from empty boxes the next time.
    ''' </summary>
    Private Sub setingAkunKelBarang_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        For Each txt In AccountBoxes()
            txt.Text = ""
        Next
    End Sub
End Class
