' Lets the user pick one serial number that the customer shown on frmPotongNota2Pelanggan returned
' earlier, and saves it as a line of that parent form's current document. A serial can be chosen
' from a pick list, or typed in so that its details load by themselves. Either way, the return
' details go into the read-only style fields. SimpanData then checks the serial and writes three
' statements inside one transaction: it inserts into TPOTONGNOTA2B, marks the TRETURJUAL2C row and
' updates STATUS_SN. After that it refreshes the parent grid. The handlers share the module-level
' sSQL, sValues and CON, and they read the parent form's controls directly, so the parent must be
' open with a customer filled in.
Imports BELREVEX.CELLULAR
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Public Class frmPotongNota2PelangganInput

    ''' <summary>
    ''' Each time the form is activated, focus goes back to the serial box so the next serial can be
    ''' entered at once.
    ''' </summary>
    Private Sub frmPotongNota2PelangganInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.txtSNLama.Focus()
    End Sub

    ''' <summary>
    ''' Escape does the same as SimpleButton2: it blanks every field before closing, so no data from
    ''' a selected serial stays in the controls.
    ''' </summary>
    Private Sub frmPotongNota2PelangganInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            txtSNLama.Text = ""
            txtNoFaktur.Text = ""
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

    Private Sub frmPotongNota2PelangganInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        txtSNLama.Text = ""
        txtNoFaktur.Text = ""
        txtNamaBarang.Text = ""
        txtKlpRetur.Text = ""
        txtKodeRetur.Text = ""
        txtGD_RETUR.Text = ""
        txtHarga.Value = 0
        memoKerusakan.Text = ""
        txtSNLama.Focus()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The list shows only this customer's return serials that have no IMEI_GANTI yet. SimpanData
    ''' fills that column, so a saved serial drops out of this list.
    ''' </summary>
    Private Sub txtSNLama_ButtonClick(sender As Object, e As ButtonPressedEventArgs) Handles txtSNLama.ButtonClick
        ' The join links the return header A to its lines B by NO_FAKTUR, and the lines to their
        ' serial rows C by B.RECNUM = C.RECNUM_BARANG.
        sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" + vbCrLf
        sSQL = sSQL + "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
        sSQL = sSQL + "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')=''" + vbCrLf
        ' sValues is read by the column position in the SELECT: 0 SN, 1 NAMA, 2 BUKTI, 3 GD, 4
        ' HARGA, 5 KERUSAKAN, 6 KLP, 7 KODE. The last two columns get width 0 and visibility
        ' False, so KLP and KODE come back with the row without being shown.
        If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, {"SN"}, {140, 300, 150, 100, 150, 250, 0, 0}, {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSNLama.Text = sValues(0)
            txtNoFaktur.Text = sValues(2)
            txtNamaBarang.Text = sValues(1)
            ' CDbl raises an exception if the HARGA text does not convert to a number.
            txtHarga.Value = CDbl(sValues(4))
            txtKlpRetur.Text = sValues(6)
            txtKodeRetur.Text = sValues(7)
            txtGD_RETUR.Text = sValues(3)
            memoKerusakan.Text = sValues(5)
        End If
    End Sub

    ''' <summary>
    ''' This also fires when the prompt handlers set the text, so a picked serial is queried again
    ''' here. The first check ignores the customer. A serial that belongs to another customer passes
    ''' it, the detail query then returns no rows, and the fields are left as they are.
    ''' </summary>
    Private Sub txtSNLama_EditValueChanged(sender As Object, e As EventArgs) Handles txtSNLama.EditValueChanged
        If bValidFieldValue("TRETURJUAL2C", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "' AND IFNULL(IMEI_GANTI,'')=''") = True Then
            sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" + vbCrLf
            sSQL = sSQL + "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
            ' The serial itself is passed as the third argument of GetDataSetParam, to be matched
            ' against @p0. The customer code is escaped and inlined.
            sSQL = sSQL + "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtPelanggan.Text) & "' AND C.SN=@p0 AND IFNULL(C.IMEI_GANTI,'')=''" + vbCrLf
            Dim oDatasetAwal2 As New DataSet
            ' The first argument is the name used to read the table back below, so both places
            ' must use the same string.
            oDatasetAwal2 = GetDataSetParam("TRETURBELI2C", sSQL, txtSNLama.Text)
            ' Only the first row is used. The query has no ORDER BY, so if the customer returned
            ' the same serial more than once, which return is shown is not fixed.
            If oDatasetAwal2.Tables("TRETURBELI2C").Rows.Count > 0 Then
                txtNoFaktur.Text = oDatasetAwal2.Tables("TRETURBELI2C").Rows(0).Item("BUKTI").ToString
                txtKlpRetur.Text = oDatasetAwal2.Tables("TRETURBELI2C").Rows(0).Item("KLP").ToString
                txtKodeRetur.Text = oDatasetAwal2.Tables("TRETURBELI2C").Rows(0).Item("KODE").ToString
                txtNamaBarang.Text = oDatasetAwal2.Tables("TRETURBELI2C").Rows(0).Item("NAMA").ToString
                txtGD_RETUR.Text = oDatasetAwal2.Tables("TRETURBELI2C").Rows(0).Item("GD").ToString
                txtHarga.Value = CDbl(oDatasetAwal2.Tables("TRETURBELI2C").Rows(0).Item("HARGA"))
                memoKerusakan.Text = oDatasetAwal2.Tables("TRETURBELI2C").Rows(0).Item("KERUSAKAN").ToString
            End If
        Else
            ' While a partial serial such as "35" has no matching unreplaced row, the detail
            ' fields are cleared but the typed text stays, so typing can go on.
            txtNoFaktur.Text = ""
            txtKlpRetur.Text = ""
            txtKodeRetur.Text = ""
            txtNamaBarang.Text = ""
            txtGD_RETUR.Text = ""
            txtHarga.Value = 0
            memoKerusakan.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter on an empty box opens the same pick list. Enter with text moves to the price box,
    ''' where Enter saves. F1 opens the list even when text is already present.
    ''' </summary>
    Private Sub txtSNLama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSNLama.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSNLama.Text = "" Then
                sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" + vbCrLf
                sSQL = sSQL + "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
                sSQL = sSQL + "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')=''" + vbCrLf
                If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, {"SN"}, {140, 300, 150, 100, 150, 250, 0, 0}, {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtSNLama.Text = sValues(0)
                    txtNoFaktur.Text = sValues(2)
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
            sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" + vbCrLf
            sSQL = sSQL + "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" + vbCrLf
            sSQL = sSQL + "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')=''" + vbCrLf
            If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, {"SN"}, {140, 300, 150, 100, 150, 250, 0, 0}, {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSNLama.Text = sValues(0)
                txtNoFaktur.Text = sValues(2)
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
    ''' Checks run in order: a non-empty serial, its presence in STATUS_SN, then a match between the
    ''' customer of its latest return and the parent's customer. Only after these does a transaction
    ''' open.
    ''' </summary>
    Private Sub SimpanData()
        Dim myTrans As MySqlTransaction = Nothing
        Try
            If txtSNLama.Text = "" Then
                MsgBox("Imei Retur tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSNLama.Focus()
            Else
                If bValidFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'") = False Then
                    MsgBox("Imei tidak ditemukan", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                    txtSNLama.Focus()
                Else
                    Dim Statuss, sINPOS, PindahGudang As String
                    ' The return with the highest NO_FAKTUR, compared as text, wins. For example,
                    ' if a serial was returned by customer X on F001 and by customer Y on F002,
                    ' only Y can save it. If no return row exists, this check is skipped.
                    sSQL = "SELECT A.PELANGGAN,C.SN,C.INPOS FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" + MySqlHelper.EscapeString(txtSNLama.Text) + "' ORDER BY A.NO_FAKTUR DESC LIMIT 1"
                    Dim oDatasetAwal As New DataSet
                    oDatasetAwal = GetDataSet("RETUR", sSQL)
                    If oDatasetAwal.Tables("RETUR").Rows.Count > 0 Then
                        If oDatasetAwal.Tables("RETUR").Rows(0).Item("PELANGGAN").ToString <> frmPotongNota2Pelanggan.txtPelanggan.Text Then
                            MsgBox("Imei bukan dari pelanggan yang sama pada saat retur.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                            txtSNLama.Focus()
                            StatusSN(txtSNLama.Text, "", False)
                            Exit Sub
                        End If
                    End If
                    ' INPOS is read once, before the transaction, and reused in both the insert
                    ' and the STATUS_SN update.
                    sINPOS = GetINPOS(txtSNLama.Text)
                    ' CON is a shared field. It is replaced here and closed after either commit or
                    ' rollback. The Catch passes it to BatalkanTransaksi.
                    CON = New MySqlConnection(CONNECTION_STRING)
                    CON.Open()
                    myTrans = CON.BeginTransaction
                    ' All three statements always run. Any failure only turns BHasil to False, and
                    ' that flag alone decides commit or rollback.
                    Dim BHasil As Boolean = True
                    Statuss = ""
                    PindahGudang = ""
                    ' If KIRIM_SUPPLIER is "N", Statuss becomes "MK='M'," and is spliced in front
                    ' of INPOS in the UPDATE's SET clause, and MK_RETUR is saved as 'M'. Otherwise
                    ' Statuss is empty, MK is left untouched, and MK_RETUR copies the current MK.
                    If (GetFieldValue("TRETURJUAL2C", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "' AND SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'", "KIRIM_SUPPLIER", "")).ToString = "N" Then
                        Statuss = "MK='M',"
                        PindahGudang = "M"
                    Else
                        PindahGudang = GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'", "MK", "").ToString
                    End If
                    ' The serial's current warehouse comes from STATUS_SN, not from txtGD_RETUR.
                    ' It is stored on the new line and written back unchanged.
                    Dim GD_Sekarang As String = (GetFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'", "GD", "")).ToString

                    ' The line takes the parent's invoice as its key, and REF and TGL from the
                    ' return header. If the header is missing, CDate("") throws and control passes
                    ' to the Catch. Amounts use InvariantCulture so the decimal separator is
                    ' always a dot, for example 1500000.5.
                    sSQL = "INSERT INTO TPOTONGNOTA2B(NO_FAKTUR,SN,KLP,KODE,INPOS,NAMA,KERUSAKAN,NO_RETUR,REF_RETUR,TGL_RETUR,NILAI_RETUR,GD,MK_RETUR) VALUES (" + vbCrLf
                    sSQL = sSQL + "'" & MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtFaktur.Text) & "','" & MySqlHelper.EscapeString(txtSNLama.Text) & "','" & MySqlHelper.EscapeString(txtKlpRetur.Text) & "','" & MySqlHelper.EscapeString(txtKodeRetur.Text) & "','" & MySqlHelper.EscapeString(sINPOS) & "','" & MySqlHelper.EscapeString(txtNamaBarang.Text) & "','" & MySqlHelper.EscapeString(memoKerusakan.Text) & "','" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "','" & MySqlHelper.EscapeString((GetFieldValue("TRETURJUAL2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "'", "REF", "")).ToString) & "','" & CDate(GetFieldValue("TRETURJUAL2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "'", "TGL", "")).ToString("yyyy/MM/dd HH:mm:ss") & "','" & CDec(txtHarga.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & MySqlHelper.EscapeString(GD_Sekarang) & "','" & MySqlHelper.EscapeString(PindahGudang) & "')"
                    If bExecuteSQL(sSQL, True, False) = False Then
                        BHasil = False
                    End If
                    '--update penerimaan imei bekas retur jual penggantinya yang keluar
                    sSQL = "UPDATE TRETURJUAL2C SET BUKTI_GANTI='" & MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtFaktur.Text) & "',IMEI_GANTI='" & MySqlHelper.EscapeString(txtSNLama.Text) & "',HARGA_GANTI='" & CDec(txtHarga.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & "',KLP_GANTI='',KODE_GANTI='',NAMA_GANTI='',TGL_GANTI='" & frmPotongNota2Pelanggan.dtTgl.DateTime.ToString("yyyy/MM/dd") & "',REF_GANTI='" & MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtRef.Text) & "' WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "' AND SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'"
                    If bExecuteSQL(sSQL, True, False) = False Then
                        BHasil = False
                    End If

                    ' JFORM 'N2' and the parent's invoice, ref, date and customer are stamped on
                    ' the serial. GD2 and NGD2 are blanked. NGD is looked up in MGUDANG and ends
                    ' up empty if no warehouse matches.
                    sSQL = "UPDATE STATUS_SN SET " + Statuss + "INPOS='" & MySqlHelper.EscapeString(sINPOS) & "',JFORM='N2',NFORM='Potong Nota Retur Pelanggan',BUKTI='" + MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtFaktur.Text) & "',REF='" & MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtRef.Text) & "',"
                    sSQL = sSQL + "TGL='" & frmPotongNota2Pelanggan.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtPelanggan.Text) & "',NRELASI='" & MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtNamaPelanggan.Text) & "',GD='" & MySqlHelper.EscapeString(GD_Sekarang) & "',NGD='" & MySqlHelper.EscapeString(GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(GD_Sekarang) & "'", "NAMA", "").ToString) & "',"
                    ' HARGA is written as a bare number without quotes, unlike the other values.
                    sSQL = sSQL + "GD2='',NGD2='',HARGA=" & CDec(txtHarga.Value).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" + MySqlHelper.EscapeString(frmPotongNota2Pelanggan.txtKet.Text) & "',KERUSAKAN='" & MySqlHelper.EscapeString(memoKerusakan.Text) & "' WHERE SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'"
                    If bExecuteSQL(sSQL, True, False) = False Then
                        BHasil = False
                    End If

                    ' On success the inputs are cleared for the next serial. On rollback they stay
                    ' filled so the save can be retried. The parent grid is refreshed in both
                    ' cases.
                    If BHasil = True Then
                        myTrans.Commit()
                        txtSNLama.Text = ""
                        txtNoFaktur.Text = ""
                        txtNamaBarang.Text = ""
                        txtKlpRetur.Text = ""
                        txtKodeRetur.Text = ""
                        txtGD_RETUR.Text = ""
                        txtHarga.Value = 0
                        memoKerusakan.Text = ""
                        txtSNLama.Focus()
                    Else
                        myTrans.Rollback()
                    End If
                    CON.Close()
                    frmPotongNota2Pelanggan.RefreshGrid(frmPotongNota2Pelanggan.txtFaktur.Text, "")
                End If
            End If
        Catch ex As Exception
            ' This is also reached for errors thrown before the transaction opened, when myTrans
            ' is still Nothing.
            BatalkanTransaksi(myTrans, CON)
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        SimpanData()
    End Sub

    ''' <summary>
    ''' PerformClick sends Enter in the price box through the same handler as the save button.
    ''' </summary>
    Private Sub txtHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub

End Class
