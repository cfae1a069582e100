' Supplier lookup and the closing-stock report build for frmLapPersediaanAkhir2. The supplier box
' fills in its name from MSUPPLIER as it is typed, and a prompt picks a code from the same table.
' TglHariIni clears the current user's rows in LPersediaanAkhir, then adds one row per STATUS_SN
' record, filtered by the item, warehouse and supplier boxes. The date combo turns the date editor
' on or off.
Imports System.Windows.Forms
Imports BELREVEX

Partial Public Class frmLapPersediaanAkhir2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Doubles backslashes and single quotes so text can sit inside a quoted SQL literal, e.g.
    ''' O'Neil becomes O''Neil and a\b becomes a\\b; Nothing or an empty string is returned as is.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then Return value
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    Private Sub txtSupp_d_EditValueChanged(sender As Object, e As EventArgs) Handles txtSupp_d.EditValueChanged
        Me.txtNamaSupp_d.Text = CELLULAR.GetFieldValue("MSUPPLIER", "KODE='" + SqlText(Me.txtSupp_d.Text) + "'", "NAMA", "").ToString
    End Sub

    Private Sub txtSupp_d_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSupp_d.ButtonClick
        ' Reads sValues(1), which in the query's column order NAMA, KODE, AL1 is the KODE column;
        ' setting the text then fires EditValueChanged, which fills in the name.
        If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            txtSupp_d.Text = sValues(1)
        End If
    End Sub

    Private Sub txtSupp_d_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSupp_d.KeyDown
        If e.KeyCode = Keys.Enter Then
        ElseIf e.KeyCode = Keys.F1 Then
            If ShowPrompt("Prompt Supplier", "SELECT NAMA,KODE,AL1 FROM MSUPPLIER", "MSUPPLIER", New String() {"Nama", "Kode", "Alamat"}, False, New String() {"NAMA"}, New Integer() {250, 100, 230}, New Boolean() {True, True, True}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSupp_d.Text = sValues(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the calling user's report rows by deleting them and then running a single INSERT
    ''' ... SELECT. Any exception is shown as a message, and the rows deleted so far stay deleted.
    ''' </summary>
    Private Sub TglHariIni()
        Try
            Call frmProgress2.Show()
            CELLULAR.ExecuteSQL("DELETE FROM LPersediaanAkhir WHERE UID='" + SqlText(sUserName) + "'")

            Dim sBuffS, sBuffS1 As String

            ' The first checked box of 0–3 picks the SORT1 expression, and boxes 4–7 pick SORT2
            ' the same way; with none checked the key is the literal '' for every row.
            sBuffS = "''"
            If CheckEdit0.Checked = True Then
                sBuffS = "MBARANG.NAMA"
            ElseIf CheckEdit1.Checked = True Then
                sBuffS = "MBARANG.PN"
            ElseIf CheckEdit2.Checked = True Then
                sBuffS = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP)"
            ElseIf CheckEdit3.Checked = True Then
                sBuffS = "CONCAT(A.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=A.GD),''))"
            End If

            sBuffS1 = "''"
            If CheckEdit4.Checked = True Then
                sBuffS1 = "MBARANG.NAMA"
            ElseIf CheckEdit5.Checked = True Then
                sBuffS1 = "MBARANG.PN"
            ElseIf CheckEdit6.Checked = True Then
                sBuffS1 = "(SELECT NAMA FROM MKLPBARANG WHERE KODE=A.KLP)"
            ElseIf CheckEdit7.Checked = True Then
                sBuffS1 = "CONCAT(A.GD,' - ',IFNULL((SELECT NAMA FROM MGUDANG WHERE KODE=A.GD),''))"
            End If

            sSQL = "INSERT INTO LPERSEDIAANAKHIR(UID,MK,KLP,KODE,NAMA,STD_BELI,STD_JUAL,QTY,SATUAN,TRACKING,JUMLAH,GD,INPOS,SN,BUKTI,RELASI,HARGA_BELI,SORT1,SORT2,TGL) " + vbCrLf
            ' Every STATUS_SN row is written with QTY, TRACKING and JUMLAH fixed at 1, and its
            ' HARGA is used for both STD_BELI and HARGA_BELI.
            sSQL += "SELECT '" + SqlText(sUserName) + "',A.MK,A.KLP,A.KODE,MBARANG.NAMA,A.HARGA,MBARANG.HJUAL AS STD_JUAL,1 AS QTY,MBARANG.SATUAN,1 AS TRACKING,1 AS JUMLAH,A.GD," + vbCrLf
            sSQL += "A.INPOS,A.SN,A.BUKTI,A.NRELASI,A.HARGA," + sBuffS + " AS SORT1," + sBuffS1 + " AS SORT2,A.TGL FROM STATUS_SN A INNER JOIN MBARANG ON A.KLP=MBARANG.KLP AND A.KODE=MBARANG.KODE WHERE A.MK='M'" + vbCrLf

            ' Item filters are exclusive, in this priority: PN, then name, then code, then group.
            If txtPN_d.Text <> "" Then
                If txtPN_d.Text.Contains("%") Then
                    sSQL += "AND MBARANG.PN LIKE '" + SqlText(txtPN_d.Text) + "' " + vbCrLf
                Else
                    ' An empty upper PN makes a single-value range, e.g. lower A100 and upper
                    ' blank gives BETWEEN 'A100' AND 'A100'.
                    sSQL += "AND MBARANG.PN BETWEEN '" + SqlText(txtPN_d.Text) + "' AND '" + SqlText(If(txtPN_s.Text = "", txtPN_d.Text, txtPN_s.Text)) + "' " + vbCrLf
                End If
            Else
                If txtNamaBarang.Text <> "" Then
                    sSQL += "AND MBARANG.NAMA LIKE '%" + SqlText(txtNamaBarang.Text) + "%' " + vbCrLf
                Else
                    If txtKodeBarang.Text <> "" Then
                        sSQL += "AND A.KLP='" + SqlText(txtKlpBarang.Text) + "' AND A.KODE='" + SqlText(txtKodeBarang.Text) + "' " + vbCrLf
                    Else
                        If txtKlpBarang.Text <> "" Then
                            Dim Inisial As String
                            ' The group filter widens to every group whose INISIAL starts with the
                            ' chosen group's INISIAL, e.g. HP also matches HPX. The codes become
                            ' an IN list, and nothing is added when no group matches.
                            Inisial = CELLULAR.GetFieldValue("MKLPBARANG", "KODE='" + SqlText(txtKlpBarang.Text) + "'", "INISIAL", "").ToString()

                            Dim X As New DataSet
                            X = CELLULAR.GetDataSet("MKLPBARANG", "SELECT KODE FROM MKLPBARANG WHERE INISIAL LIKE '" + SqlText(Inisial) + "%'")

                            If X.Tables("MKLPBARANG").Rows.Count > 0 Then
                                sSQL += " AND A.KLP IN ( "
                                For i As Integer = 0 To X.Tables("MKLPBARANG").Rows.Count - 1
                                    sSQL += "'" & X.Tables("MKLPBARANG").Rows(i)("KODE") & "'"
                                    If i <> X.Tables("MKLPBARANG").Rows.Count - 1 Then sSQL += ","
                                Next
                                sSQL += ")"
                            End If
                        End If

                    End If
                End If
            End If

            ' With only the upper warehouse filled, the range runs from the lowest code up to it.
            If txtGD_d.Text <> "" And txtGD_s.Text = "" Then
                sSQL += "AND A.GD='" + SqlText(txtGD_d.Text) + "' " + vbCrLf
            End If
            If txtGD_s.Text <> "" Then
                ' A filled upper bound always gives BETWEEN, so when the lower box is blank the
                ' lower bound is ''.
                sSQL += "AND A.GD BETWEEN '" + SqlText(txtGD_d.Text) + "' AND '" + SqlText(txtGD_s.Text) + "' " + vbCrLf
            End If
            If txtGD_d.Text = "" And txtGD_s.Text = "" Then
                ' The user's own warehouse list is applied only when no warehouse is entered, the
                ' setup is single-branch, MSYSTEM.MLOGIN_GD is "0", the user is not ADMINISTRATOR
                ' (case-insensitive), and the user has no MLOGIN_GD row for GD SG.
                If bMultiCabang = False Then
                    If CELLULAR.GetFieldValue("MSYSTEM", "", "MLOGIN_GD", "").ToString() = "0" Then
                        If sUserName.ToUpper <> "ADMINISTRATOR" Then
                            If CELLULAR.bValidFieldValue("MLOGIN_GD", "GD='SG' AND UID='" + SqlText(sUserName) + "'") = False Then
                                sSQL += "AND A.GD IN (SELECT GD FROM MLOGIN_GD WHERE UID='" + SqlText(sUserName) + "') " + vbCrLf
                            End If
                        End If
                    End If
                End If
            End If

            If Me.txtSupp_d.Text <> "" Then
                ' NRELASI is compared with the looked-up supplier name, not with the code typed in
                ' txtSupp_d.
                sSQL += "AND A.NRELASI='" + SqlText(Me.txtNamaSupp_d.Text) + "' " + vbCrLf
            End If

            CELLULAR.ExecuteSQL(sSQL)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cboTgl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTgl.SelectedIndexChanged
        ' Index 0 clears and locks the date; any other choice resets it to the current date and
        ' time.
        If (Me.cboTgl.SelectedIndex = 0) Then
            Me.dtTgl.Text = ""
            Me.dtTgl.Enabled = False
        Else
            Me.dtTgl.DateTime = Now
            Me.dtTgl.Enabled = True
        End If
    End Sub

End Class
