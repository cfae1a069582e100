' Records a cash refund ("ganti uang") for a customer's returned serial that has not yet been
' replaced, as one detail line under the header open on frmGantiUangPelanggan. A serial is chosen
' from a prompt (button, F1, or Enter on an empty box) or typed; typing fills the return details
' once it matches an unreplaced return line of that customer. SimpanData validates the serial,
' then opens a transaction on CON, inserts a TGANTIUANGB line, marks the TRETURJUAL2C line
' replaced and rewrites STATUS_SN, and commits only if all three statements report success. Header
' values (faktur, date, ref, customer, remarks) are read straight from frmGantiUangPelanggan,
' which must stay open while this form is used.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports BELREVEX
Imports DevExpress.XtraGrid.Views.Grid

Public Class frmGantiUangPelangganInput

    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted MySQL literal, e.g.
    ''' O'Neil\A becomes O''Neil\\A; Nothing yields an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Activated fires each time the form regains focus, so the cursor always returns to the serial
    ''' box.
    ''' </summary>
    Private Sub frmGantiUangPelangganInput_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        txtSNLama.Focus()
    End Sub

    ''' <summary>
    ''' Escape clears every input before closing, so a reopened instance starts empty.
    ''' </summary>
    Private Sub frmGantiUangPelangganInput_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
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

    Private Sub frmGantiUangPelangganInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Same clear-and-close behaviour as Escape.
    ''' </summary>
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
    ''' Lists only this customer's return lines whose IMEI_GANTI is empty, i.e. not yet replaced or
    ''' refunded. The last two columns (KLP, KODE) have width 0 and are hidden but still come back
    ''' in sValues, which is read in the query's column order: 0 SN, 1 name, 2 faktur, 3 warehouse,
    ''' 4 price, 5 damage, 6 KLP, 7 KODE.
    ''' </summary>
    Private Sub txtSNLama_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSNLama.ButtonClick
        sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" & vbCrLf
        sSQL += "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL += "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & SqlText(frmGantiUangPelanggan.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')=''" & vbCrLf
        If modulGlobal.ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", _
                            New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, _
                            New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, _
                            New Boolean() {True, True, True, True, True, True, False, False}, modulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
            txtSNLama.Text = sValues(0)
            txtNoFaktur.Text = sValues(2)
            txtNamaBarang.Text = sValues(1)
            txtHarga.Value = CDbl(sValues(4))
            txtKlpRetur.Text = sValues(6)
            txtKodeRetur.Text = sValues(7)
            txtGD_RETUR.Text = sValues(3)
            memoKerusakan.Text = sValues(5)
        End If
    End Sub

    Private Sub txtSNLama_EditValueChanged(sender As Object, e As EventArgs) Handles txtSNLama.EditValueChanged
        If CELLULAR.bValidFieldValue("TRETURJUAL2C", "SN='" + SqlText(txtSNLama.Text) + "' AND IFNULL(IMEI_GANTI,'')=''") Then
            sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" & vbCrLf
            sSQL += "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & SqlText(frmGantiUangPelanggan.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')='' AND C.SN=@p0" & vbCrLf
            Dim ds As New DataSet
            ' "TRETURBELI2C" is only the DataTable name inside the DataSet; the lookups below must
            ' use the same name.
            ds = GetDataSetParam("TRETURBELI2C", sSQL, txtSNLama.Text)
            If ds.Tables("TRETURBELI2C").Rows.Count > 0 Then
                txtNoFaktur.Text = ds.Tables("TRETURBELI2C").Rows(0)("BUKTI").ToString
                txtKlpRetur.Text = ds.Tables("TRETURBELI2C").Rows(0)("KLP").ToString
                txtKodeRetur.Text = ds.Tables("TRETURBELI2C").Rows(0)("KODE").ToString
                txtNamaBarang.Text = ds.Tables("TRETURBELI2C").Rows(0)("NAMA").ToString
                txtGD_RETUR.Text = ds.Tables("TRETURBELI2C").Rows(0)("GD").ToString
                txtHarga.Value = CDbl(ds.Tables("TRETURBELI2C").Rows(0)("HARGA"))
                memoKerusakan.Text = ds.Tables("TRETURBELI2C").Rows(0)("KERUSAKAN").ToString
            End If
        Else
            ' Unknown or already-replaced serial: details are cleared but the typed serial is
            ' kept.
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
    ''' Enter on an empty box opens the same prompt as the button; Enter with text moves on to the
    ''' price, and F1 opens the prompt regardless of content.
    ''' </summary>
    Private Sub txtSNLama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSNLama.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSNLama.Text = "" Then
                sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" & vbCrLf
                sSQL += "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL += "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & SqlText(frmGantiUangPelanggan.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')=''" & vbCrLf
                If modulGlobal.ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", _
                            New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, _
                            New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, _
                            New Boolean() {True, True, True, True, True, True, False, False}, modulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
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
            sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURJUAL2A A" & vbCrLf
            sSQL += "INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL += "INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.PELANGGAN='" & SqlText(frmGantiUangPelanggan.txtPelanggan.Text) & "' AND IFNULL(C.IMEI_GANTI,'')=''" & vbCrLf
            If modulGlobal.ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", _
                            New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, _
                            New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, _
                            New Boolean() {True, True, True, True, True, True, False, False}, modulGlobal.enumMaster.BUKAN_MASTER, ModuleProject.eJTrans.Master, "", "") = True Then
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
    ''' Validation runs before any connection is opened, so early exits leave nothing to roll back.
    ''' </summary>
    Private Sub SimpanData()
        Dim trans As MySqlTransaction = Nothing
        Try
            If txtSNLama.Text = "" Then
                MsgBox("Imei Retur tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSNLama.Focus()
                Exit Sub
            End If

            ' The serial must have a STATUS_SN row.
            If CELLULAR.bValidFieldValue("STATUS_SN", "SN='" & SqlText(txtSNLama.Text) & "'") = False Then
                MsgBox("Imei tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSNLama.Focus()
                Exit Sub
            End If

            ' Takes the return with the highest NO_FAKTUR for this serial; if its customer differs
            ' from the header's, saving stops and StatusSN is called for the serial. A serial with
            ' no return row passes this check.
            sSQL = "SELECT A.PELANGGAN,C.SN,C.INPOS FROM TRETURJUAL2A A INNER JOIN TRETURJUAL2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURJUAL2C C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & SqlText(txtSNLama.Text) & "' ORDER BY A.NO_FAKTUR DESC LIMIT 1"
            Dim dtRetur As New DataSet
            dtRetur = GetDataSet("RETUR", sSQL)
            If dtRetur.Tables("RETUR").Rows.Count > 0 Then
                If dtRetur.Tables("RETUR").Rows(0)("PELANGGAN").ToString <> frmGantiUangPelanggan.txtPelanggan.Text Then
                    MsgBox("Imei bukan dari pelanggan yang sama pada saat retur.", MsgBoxStyle.Exclamation)
                    txtSNLama.Focus()
                    ModuleProject.StatusSN(txtSNLama.Text, "", False)
                    Exit Sub
                End If
            End If

            ' INPOS is read before the transaction and written unchanged into both TGANTIUANGB and
            ' STATUS_SN.
            Dim sINPOS As String = ModuleProject.GetINPOS(txtSNLama.Text)

            ' Replaces the shared CON with a fresh connection for this save.
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            trans = CON.BeginTransaction()
            Dim Ok As Boolean = True
            Dim MK As String = ""
            Dim sMK As String = ""

            ' When the return line was not sent to the supplier (KIRIM_SUPPLIER = "N"),
            ' STATUS_SN.MK is forced to 'M' through the MK fragment; otherwise MK is left
            ' untouched and its current value is only copied into MK_RETUR.
            If CELLULAR.GetFieldValue("TRETURJUAL2C", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND SN='" & SqlText(txtSNLama.Text) & "'", "KIRIM_SUPPLIER", "").ToString = "N" Then
                MK = "MK='M',"
                sMK = "M"
            Else
                sMK = CELLULAR.GetFieldValue("STATUS_SN", "SN='" & SqlText(txtSNLama.Text) & "'", "MK", "").ToString
            End If

            ' REF and TGL come from the TRETURJUAL2A header of the chosen return; if that header
            ' is missing, CDate("") throws and control goes to the Catch. Numbers use the
            ' invariant culture so 1500.5 is written as 1500.5, not 1500,5.
            sSQL = "INSERT INTO TGANTIUANGB(NO_FAKTUR,SN,KLP,KODE,INPOS,NAMA,KERUSAKAN,NO_RETUR,REF_RETUR,TGL_RETUR,NILAI_RETUR,GD,MK_RETUR) VALUES (" & vbCrLf
            sSQL += "'" & SqlText(frmGantiUangPelanggan.txtFaktur.Text) & "','" & SqlText(txtSNLama.Text) & "','" & SqlText(txtKlpRetur.Text) & "','" & SqlText(txtKodeRetur.Text) & "','" & SqlText(sINPOS) & "','" & SqlText(txtNamaBarang.Text) & "','" & SqlText(memoKerusakan.Text) & "','" & SqlText(txtNoFaktur.Text) & "','" & SqlText(CELLULAR.GetFieldValue("TRETURJUAL2A", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "'", "REF", "").ToString) & "','" & CDate(CELLULAR.GetFieldValue("TRETURJUAL2A", "NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "'", "TGL", "")).ToString("yyyy/MM/dd HH:mm:ss") & "','" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "','" & SqlText(txtGD_RETUR.Text) & "','" & SqlText(sMK) & "')"
            If ModuleProject.bExecuteSQL(sSQL, True, False) = False Then Ok = False

            ' Filling IMEI_GANTI with the serial itself is what drops this line from all prompt
            ' lists, which filter on an empty IMEI_GANTI. The KLP/KODE/NAMA replacement fields are
            ' blanked because no goods are given back, and TGL_GANTI keeps only the date.
            sSQL = "UPDATE TRETURJUAL2C SET BUKTI_GANTI='" & SqlText(frmGantiUangPelanggan.txtFaktur.Text) & "',IMEI_GANTI='" & SqlText(txtSNLama.Text) & "',HARGA_GANTI='" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',KLP_GANTI='',KODE_GANTI='',NAMA_GANTI='',TGL_GANTI='" & frmGantiUangPelanggan.dtTgl.DateTime.ToString("yyyy/MM/dd") & "',REF_GANTI='" & SqlText(frmGantiUangPelanggan.txtRef.Text) & "' WHERE NO_FAKTUR='" & SqlText(txtNoFaktur.Text) & "' AND SN='" & SqlText(txtSNLama.Text) & "'"
            If ModuleProject.bExecuteSQL(sSQL, True, False) = False Then Ok = False

            ' Moves the serial's status to this refund document: JFORM 'M2', header customer and
            ' warehouse, GD2/NGD2 cleared; HARGA is numeric and left unquoted.
            sSQL = "UPDATE STATUS_SN SET " & MK & "INPOS='" & SqlText(sINPOS) & "',JFORM='M2',NFORM='Ganti Uang Retur',BUKTI='" & SqlText(frmGantiUangPelanggan.txtFaktur.Text) & "',REF='" & SqlText(frmGantiUangPelanggan.txtRef.Text) & "',"
            sSQL += "TGL='" & frmGantiUangPelanggan.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(frmGantiUangPelanggan.txtPelanggan.Text) & "',NRELASI='" & SqlText(frmGantiUangPelanggan.txtNamaPelanggan.Text) & "',GD='" & SqlText(txtGD_RETUR.Text) & "',NGD='" & SqlText(CELLULAR.GetFieldValue("MGUDANG", "KODE='" & SqlText(txtGD_RETUR.Text) & "'", "NAMA", "").ToString) & "',"
            sSQL += "GD2='',NGD2='',HARGA=" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlText(frmGantiUangPelanggan.txtKet.Text) & "',KERUSAKAN='" + SqlText(memoKerusakan.Text) + "' WHERE SN='" + SqlText(txtSNLama.Text) + "'"
            If ModuleProject.bExecuteSQL(sSQL, True, False) = False Then Ok = False

            ' On success the inputs are cleared for the next serial; after a rollback they stay
            ' filled so the user can retry.
            If Ok Then
                trans.Commit()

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
                trans.Rollback()
            End If
            CON.Close()

            ' Runs after commit and after rollback alike, so the parent grid always reflects the
            ' database.
            frmGantiUangPelanggan.RefreshGrid(frmGantiUangPelanggan.txtFaktur.Text, "")

        Catch ex As Exception
            ' Any exception, including a failed validation lookup or date conversion, ends here;
            ' BatalkanTransaksi receives the transaction, which is still Nothing if the failure
            ' came before BeginTransaction.
            BatalkanTransaksi(trans, CON)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Pesan")
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        SimpanData()
    End Sub

    ''' <summary>
    ''' Enter in the price box saves through the save button's click handler, so keyboard entry runs
    ''' straight from serial to price to save.
    ''' </summary>
    Private Sub txtHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub
End Class
