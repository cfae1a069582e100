' Records a serial number that was returned to the supplier chosen on frmPotongNota2Supp and has
' no received replacement yet (IMEI_TERIMA empty) against this form's txtFaktur. The serial can be
' picked from a prompt list or typed in; either way the return details fill the read fields.
' Saving checks the serial, then opens a transaction on the shared CON connection and runs three
' statements through bExecuteSQL. It commits only if all three report success, then refreshes the
' parent grid. The parent's supplier, date, reference and note fields are read directly, so that
' form must be open with them filled.
Imports BELREVEX
Imports MySql.Data.MySqlClient
Public Class frmPotongNota2SuppInput
    ''' <summary>
    ''' Focus goes back to the serial field on every activation, including when a prompt dialog
    ''' closes.
    ''' </summary>
    Private Sub frmPotongNota2SuppInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSNLama.Focus()
    End Sub
    ''' <summary>
    ''' Escape does the same reset and close as SimpleButton2, so changes to the cleared fields must
    ''' be made in both places.
    ''' </summary>
    Private Sub frmPotongNota2SuppInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            txtSNLama.Text = ""
            txtNoRetur.Text = ""
            txtNamaBarang.Text = ""
            txtKlpRetur.Text = ""
            txtKodeRetur.Text = ""
            txtGD_RETUR.Text = ""
            txtHarga.Value = 0
            memoKerusakan.Text = ""
            txtSNLama.Focus()
            Me.Close()
        End If
    End Sub

    Private Sub frmPotongNota2SuppInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        txtSNLama.Text = ""
        txtNoRetur.Text = ""
        txtNamaBarang.Text = ""
        txtKlpRetur.Text = ""
        txtKodeRetur.Text = ""
        txtGD_RETUR.Text = ""
        txtHarga.Value = 0
        memoKerusakan.Text = ""
        txtSNLama.Focus()
        Me.Close()
    End Sub

    Private Sub txtSNLama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSNLama.ButtonClick
        ' Lists every return line for the parent's supplier whose IMEI_TERIMA is null or empty.
        ' The eight select columns map to sValues in order: 0 SN, 1 NAMA, 2 BUKTI, 3 GD, 4 HARGA,
        ' 5 KERUSAKAN, 6 KLP, 7 KODE.
        CELLULAR.sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,IFNULL(C.KERUSAKAN,'') AS KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
        CELLULAR.sSQL += "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        CELLULAR.sSQL += "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & MySqlHelper.EscapeString(frmPotongNota2Supp.txtSupp.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf
        ' The last two columns (KLP, KODE) get width 0 and visibility False, so they are hidden
        ' from the user but still come back in sValues.
        If ShowPrompt("Prompt Serial Numbers", CELLULAR.sSQL, "STATUS_SN", New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, New Boolean() {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
            ' Setting the serial text raises EditValueChanged, which looks the row up again; the
            ' lines after it then assign the same fields from the chosen prompt row.
            txtSNLama.Text = sValues(0)
            txtNoRetur.Text = sValues(2)
            txtNamaBarang.Text = sValues(1)
            ' CDbl throws if the HARGA cell is empty or not numeric.
            txtHarga.Value = CDbl(sValues(4))
            txtKlpRetur.Text = sValues(6)
            txtKodeRetur.Text = sValues(7)
            txtGD_RETUR.Text = sValues(3)
            memoKerusakan.Text = sValues(5)
        End If
    End Sub

    ''' <summary>
    ''' Runs on every edit, so typing fires it once per keystroke. Details fill only once the text
    ''' matches an open return line; otherwise every detail field is cleared.
    ''' </summary>
    Private Sub txtSNLama_EditValueChanged(sender As Object, e As EventArgs) Handles txtSNLama.EditValueChanged
        ' This existence check has no supplier filter. A serial that is open for a different
        ' supplier passes it, the query below then returns no rows, and the fields keep whatever
        ' they already held.
        If CELLULAR.bValidFieldValue("TRETURBELI2C", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "' AND IFNULL(IMEI_TERIMA,'')=''") Then
            ' KERUSAKAN is not wrapped in IFNULL here, but a null cell still gives an empty memo
            ' because DBNull.ToString returns an empty string.
            CELLULAR.sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & MySqlHelper.EscapeString(frmPotongNota2Supp.txtSupp.Text) & "' AND C.SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf
            Dim dsRTR As New DataSet
            dsRTR = CELLULAR.GetDataSet("TRETURBELI2C", CELLULAR.sSQL)
            ' Only the first row is used if the same serial appears on several open return lines.
            If dsRTR.Tables("TRETURBELI2C").Rows.Count > 0 Then
                txtNoRetur.Text = dsRTR.Tables("TRETURBELI2C").Rows(0).Item("BUKTI").ToString
                txtKlpRetur.Text = dsRTR.Tables("TRETURBELI2C").Rows(0).Item("KLP").ToString
                txtKodeRetur.Text = dsRTR.Tables("TRETURBELI2C").Rows(0).Item("KODE").ToString
                txtNamaBarang.Text = dsRTR.Tables("TRETURBELI2C").Rows(0).Item("NAMA").ToString
                txtGD_RETUR.Text = dsRTR.Tables("TRETURBELI2C").Rows(0).Item("GD").ToString
                txtHarga.Value = CDbl(dsRTR.Tables("TRETURBELI2C").Rows(0).Item("HARGA"))
                memoKerusakan.Text = dsRTR.Tables("TRETURBELI2C").Rows(0).Item("KERUSAKAN").ToString
            End If
        Else
            txtNoRetur.Text = ""
            txtKlpRetur.Text = ""
            txtKodeRetur.Text = ""
            txtNamaBarang.Text = ""
            txtGD_RETUR.Text = ""
            txtHarga.Value = 0
            memoKerusakan.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty field opens the prompt, and Enter on a filled field moves to txtHarga. F1
    ''' always opens the prompt, even when a serial is already entered.
    ''' </summary>
    Private Sub txtSNLama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSNLama.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSNLama.Text = "" Then
                CELLULAR.sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,IFNULL(C.KERUSAKAN,'') AS KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                CELLULAR.sSQL += "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & MySqlHelper.EscapeString(frmPotongNota2Supp.txtSupp.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf
                If ShowPrompt("Prompt Serial Numbers", CELLULAR.sSQL, "STATUS_SN", New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, New Boolean() {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                    txtSNLama.Text = sValues(0)
                    txtNoRetur.Text = sValues(2)
                    txtNamaBarang.Text = sValues(1)
                    txtHarga.Value = CDbl(sValues(4))
                    txtKlpRetur.Text = sValues(6)
                    txtKodeRetur.Text = sValues(7)
                    txtGD_RETUR.Text = sValues(3)
                    memoKerusakan.Text = sValues(5)
                End If
            Else
                txtHarga.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            CELLULAR.sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,IFNULL(C.KERUSAKAN,'') AS KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            CELLULAR.sSQL += "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & MySqlHelper.EscapeString(frmPotongNota2Supp.txtSupp.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf
            If ShowPrompt("Prompt Serial Numbers", CELLULAR.sSQL, "STATUS_SN", New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, New Boolean() {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") Then
                txtSNLama.Text = sValues(0)
                txtNoRetur.Text = sValues(2)
                txtNamaBarang.Text = sValues(1)
                txtHarga.Value = CDbl(sValues(4))
                txtKlpRetur.Text = sValues(6)
                txtKodeRetur.Text = sValues(7)
                txtGD_RETUR.Text = sValues(3)
                memoKerusakan.Text = sValues(5)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checks run in this order: the serial is not empty, it exists in STATUS_SN, and its most
    ''' recent return went to the parent's supplier. Only after that are the connection and
    ''' transaction opened.
    ''' </summary>
    Private Sub SimpanData()
        Dim MyTrans As MySql.Data.MySqlClient.MySqlTransaction = Nothing
        Try
            Dim INPOS As String
            If txtSNLama.Text = "" Then
                MsgBox("Imei Retur tidak boleh kosong.", vbInformation + vbOKOnly, "Pesan")
                txtSNLama.Focus()
                Exit Sub
            End If
            If Not CELLULAR.bValidFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'") Then
                MsgBox("Imei tidak ditemukan", vbExclamation + vbOKOnly)
                txtSNLama.Focus()
                Exit Sub
            End If
            ' With ORDER BY NO_FAKTUR DESC LIMIT 1, only the latest return containing the serial
            ' is compared. If the serial was never returned, no row comes back and the supplier
            ' check is skipped.
            CELLULAR.sSQL = "SELECT A.SUPP,C.SN,C.INPOS FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "' ORDER BY A.NO_FAKTUR DESC LIMIT 1"
            Dim dsR As New DataSet
            dsR = CELLULAR.GetDataSet("RETUR", CELLULAR.sSQL)
            If dsR.Tables("RETUR").Rows.Count > 0 Then
                If Not dsR.Tables("RETUR").Rows(0).Item("SUPP").ToString = frmPotongNota2Supp.txtSupp.Text Then
                    MsgBox("Imei bukan dari supplier yang sama pada saat retur.", vbExclamation + vbOKOnly)
                    txtSNLama.Focus()
                    StatusSN(txtSNLama.Text, "", False)
                    Exit Sub
                End If
            End If
            ' INPOS is fetched once, before the connection opens, and the same value is written to
            ' both TPOTONGNOTA1B and STATUS_SN.
            INPOS = GetINPOS(txtSNLama.Text)
            CON = New MySql.Data.MySqlClient.MySqlConnection(CONNECTION_STRING)
            CON.Open()
            MyTrans = CON.BeginTransaction
            ' A failed statement only clears bCommit; the statements after it still run before the
            ' commit decision.
            Dim bCommit = True
            ' REF_RETUR and TGL_RETUR come from the return header matched by txtNoRetur. CDate
            ' throws if that header has no date, and the save then ends in the Catch with nothing
            ' written and the error shown.
            CELLULAR.sSQL = "INSERT INTO TPOTONGNOTA1B(NO_FAKTUR,SN,KLP,KODE,INPOS,NAMA,KERUSAKAN,NO_RETUR,REF_RETUR,TGL_RETUR,NILAI_RETUR,GD) VALUES (" & vbCrLf
            CELLULAR.sSQL += "'" & MySqlHelper.EscapeString(txtFaktur.Text) & "','" & _
                MySqlHelper.EscapeString(txtSNLama.Text) & "','" & _
                MySqlHelper.EscapeString(txtKlpRetur.Text) & "','" & _
                MySqlHelper.EscapeString(txtKodeRetur.Text) & "','" & _
                MySqlHelper.EscapeString(INPOS) & "','" & _
                MySqlHelper.EscapeString(txtNamaBarang.Text) & "','" & _
                MySqlHelper.EscapeString(memoKerusakan.Text) & "','" & _
                MySqlHelper.EscapeString(txtNoRetur.Text) & "','" & _
                MySqlHelper.EscapeString(CELLULAR.GetFieldValue("TRETURBELI2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoRetur.Text) & "'", "REF", "").ToString) & "','" & _
                CDate(CELLULAR.GetFieldValue("TRETURBELI2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoRetur.Text) & "'", "TGL", "")).ToString("yyyy/MM/dd HH:mm:ss") & "','" & _
                CDec(txtHarga.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & _
                MySqlHelper.EscapeString(txtGD_RETUR.Text) & "')"
            If Not bExecuteSQL(CELLULAR.sSQL, True, False) Then bCommit = False
            ' Setting IMEI_TERIMA to the serial closes the return line, so the prompt queries and
            ' the EditValueChanged lookup no longer find it. Amounts use invariant culture, so
            ' 1250000.5 becomes "1250000.5" with no grouping or local decimal comma. TGL_TERIMA
            ' keeps only the date, while STATUS_SN below also stores the time.
            CELLULAR.sSQL = "UPDATE TRETURBELI2C SET BUKTI_TERIMA='" & MySqlHelper.EscapeString(txtFaktur.Text) & "',IMEI_TERIMA='" & MySqlHelper.EscapeString(txtSNLama.Text) & "',HARGA_TERIMA='" & CDec(txtHarga.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & "',KLP_TERIMA='',KODE_TERIMA='',NAMA_TERIMA='',TGL_TERIMA='" & frmPotongNota2Supp.dtTgl.DateTime.ToString("yyyy/MM/dd") & "',REF_TERIMA='" & MySqlHelper.EscapeString(frmPotongNota2Supp.txtRef.Text) & "' WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoRetur.Text) & "' AND SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'"
            If Not bExecuteSQL(CELLULAR.sSQL, True, False) Then bCommit = False
            ' Sets the serial's status row to MK 'K' under form code N1, linked to the parent's
            ' supplier and the return warehouse. NGD is looked up from MGUDANG and falls back to
            ' an empty string when the code is unknown. GD2 and NGD2 are cleared.
            CELLULAR.sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & MySqlHelper.EscapeString(INPOS) & "',JFORM='N1',NFORM='Potong Nota Retur Supplier',BUKTI='" & MySqlHelper.EscapeString(txtFaktur.Text) & "',REF='" & MySqlHelper.EscapeString(frmPotongNota2Supp.txtRef.Text) & "',"
            CELLULAR.sSQL += "TGL='" & frmPotongNota2Supp.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & MySqlHelper.EscapeString(frmPotongNota2Supp.txtSupp.Text) & "',NRELASI='" & MySqlHelper.EscapeString(frmPotongNota2Supp.txtNamaSupp.Text) & "',GD='" & MySqlHelper.EscapeString(txtGD_RETUR.Text) & "',NGD='" & MySqlHelper.EscapeString(CELLULAR.GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_RETUR.Text) & "'", "NAMA", "").ToString) & "',"
            ' HARGA is written unquoted as a numeric literal, unlike the quoted HARGA_TERIMA
            ' above.
            CELLULAR.sSQL += "GD2='',NGD2='',HARGA=" & CDec(txtHarga.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & MySqlHelper.EscapeString(frmPotongNota2Supp.txtKet.Text) & "',KERUSAKAN='" & MySqlHelper.EscapeString(memoKerusakan.Text) & "' WHERE SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'"
            If Not bExecuteSQL(CELLULAR.sSQL, True, False) Then bCommit = False
            ' After a commit the fields are cleared and the form stays open for the next serial.
            ' On rollback the entered values remain and no message is shown. The parent grid is
            ' refreshed in both cases.
            If bCommit Then
                MyTrans.Commit()
                txtSNLama.Text = ""
                txtNoRetur.Text = ""
                txtNamaBarang.Text = ""
                txtKlpRetur.Text = ""
                txtKodeRetur.Text = ""
                txtGD_RETUR.Text = ""
                txtHarga.Value = 0
                memoKerusakan.Text = ""
                txtSNLama.Focus()
            Else
                MyTrans.Rollback()
            End If
            CON.Close()
            frmPotongNota2Supp.RefreshGrid(frmPotongNota2Supp.txtFaktur.Text, "")
        Catch ex As Exception
            ' Any exception lands here, including one from CDate or from the lookups before
            ' BeginTransaction. In that earlier case MyTrans is still Nothing when it is passed
            ' on.
            BatalkanTransaksi(MyTrans, CON)
            MsgBox(ex.Message, vbExclamation + vbOKOnly)
        End Try
    End Sub
    ''' <summary>
    ''' Both this button and Enter in txtHarga go through SimpanData.
    ''' </summary>
    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        SimpanData()
    End Sub

    ''' <summary>
    ''' Completes the keyboard path: Enter on a filled serial moves to txtHarga, and Enter there
    ''' saves.
    ''' </summary>
    Private Sub txtHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub
End Class
