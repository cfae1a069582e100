' Adds cash-in or cash-out detail lines to the voucher in NoFaktur, then keeps that voucher's
' header total in step. The calling form must set Trans and NoFaktur before showing this form.
' Trans also picks which parent form gives the date, payment type and balance. Each save inserts
' one TKASDETIL row and re-sums every detail row for that voucher into TKAS.NILAI. It then
' refreshes the parent grid and clears the inputs so the next line can be typed.
Imports BELREVEX.CELLULAR
Public Class frmKasInputGrid
#Region "Declaration"
    ''' <summary>
    ''' Each value becomes the JFORM code in the SQL: KasMasuk is "1" and KasKeluar is "2".
    ''' </summary>
    Enum eTrans
        KasMasuk = 1
        KasKeluar = 2
    End Enum
    Public Trans As eTrans
    Public NoFaktur As String = ""
#End Region

    Private Sub frmKasInputGrid_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmKasInputGrid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtKet.Focus()
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Both a description and a non-zero amount are required, so no detail row is inserted
        ' without them.
        If txtKet.Text = "" Then
            MsgBox("Perincian tidak boleh kosong.", MsgBoxStyle.Information, "Message")
            txtKet.Focus()
            Return
        End If

        If txtNilai.Value = 0 Then
            MsgBox("Nilai tidak boleh kosong.", MsgBoxStyle.Information, "Message")
            txtNilai.Focus()
            Return
        End If

        If Trans = eTrans.KasKeluar Then
            ' When LIMIT_TIPEBAYAR is "0", a cash-out may not push the balance below zero. With a
            ' balance of 100,000 and an amount of 150,000, the result is -50,000, so the save is
            ' refused.
            If GetFieldValue("MSYSTEM", "", "LIMIT_TIPEBAYAR", "").ToString() = "0" Then       'jika limit = 1 maka saldo > kurang dari 0 dibolehkan, sedang limit = 0 saldo tidak boleh kurang dari 0
                If (frmKasKeluar.txtSaldoTipeBayar.Value - txtNilai.Value) < 0 Then
                    MsgBox("Saldo " & frmKasKeluar.txtNamaTipeBayar.Text & " tidak mencukupi." & vbCrLf & "Saldo Tersisa = " & frmKasKeluar.txtSaldoTipeBayar.Value.ToString("#,##0"), MsgBoxStyle.Information, "Pesan")
                    txtNilai.Focus()
                    Return
                End If
            End If
        End If

        ' The amount is written with invariant culture so the decimal separator is always a
        ' period. The date uses yyyy/MM/dd, and INPOS_TB comes from GetInposTB for the parent's
        ' payment type and date.
        sSQL = "INSERT INTO TKASDETIL(JFORM,NO_FAKTUR,PERINCIAN,NILAI,TGL_INPUT,INPOS_TB) " _
                & "VALUES ('" & IIf(Trans = eTrans.KasMasuk, "1", "2") & "','" & SqlText(NoFaktur) & "','" & SqlText(txtKet.Text) & "'," & txtNilai.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" _
                & IIf(Trans = eTrans.KasMasuk, frmKasMasuk.dtTgl.DateTime.ToString("yyyy/MM/dd"), frmKasKeluar.dtTgl.DateTime.ToString("yyyy/MM/dd")) & "','" _
                & GetInposTB(IIf(Trans = eTrans.KasMasuk, frmKasMasuk.txtTipeBayar.Text, frmKasKeluar.txtTipeBayar.Text), IIf(Trans = eTrans.KasMasuk, frmKasMasuk.dtTgl.DateTime, frmKasKeluar.dtTgl.DateTime)) & "')"
        ExecuteSQL(sSQL)

        ' IFNULL makes the sum 0 when no rows match. Rows of 50,000 and 25,000 set TKAS.NILAI to
        ' 75,000.
        sSQL = "SELECT IFNULL(SUM(NILAI),0) AS NILAI FROM TKASDETIL WHERE JFORM='" & IIf(Trans = eTrans.KasMasuk, "1", "2") & "' AND NO_FAKTUR='" & SqlText(NoFaktur) & "'"
        Dim ds As New DataSet
        ds = GetDataSet("TKAS", sSQL)
        If ds.Tables("TKAS").Rows.Count > 0 Then
            sSQL = "UPDATE TKAS SET NILAI=" & CDbl(ds.Tables("TKAS").Rows(0).Item("NILAI")).ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE JFORM='" & IIf(Trans = eTrans.KasMasuk, "1", "2") & "' AND NO_FAKTUR='" & SqlText(NoFaktur) & "'"
            ExecuteSQL(sSQL)
        End If

        If Trans = eTrans.KasMasuk Then
            frmKasMasuk.RefreshGrid(NoFaktur)
        Else
            frmKasKeluar.RefreshGrid(NoFaktur)
        End If

        ' The form stays open after a save, so several lines can be entered one after another.
        txtKet.Text = ""
        txtNilai.Value = 0

        txtKet.Focus()
    End Sub

    Private Sub txtKet_EditValueChanged(sender As Object, e As EventArgs) Handles txtKet.EditValueChanged
    End Sub

    Private Sub txtKet_KeyDown(sender As Object, e As KeyEventArgs) Handles txtKet.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtNilai.Focus()
        End If
    End Sub

    Private Sub txtNilai_EditValueChanged(sender As Object, e As EventArgs) Handles txtNilai.EditValueChanged
    End Sub

    ''' <summary>
    ''' Enter saves the line. Up and Down are swallowed so they do not change the amount.
    ''' </summary>
    Private Sub txtNilai_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNilai.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        ElseIf e.KeyCode = Keys.Up Then
            e.Handled = True
        ElseIf e.KeyCode = Keys.Down Then
            e.Handled = True
        End If
    End Sub

    Private Function SqlText(ByVal value As String) As String
        Return Replace(Replace(value, "\", "\\"), "'", "''")
    End Function
End Class
