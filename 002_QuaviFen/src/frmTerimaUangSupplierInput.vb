' An entry dialog that records returned serial numbers against the supplier money-receipt document
' open on frmTerimaUangSupplier. The operator picks or types a serial, and its return details are
' filled in from a join of TRETURBELI2A, TRETURBELI2B and TRETURBELI2C. That join is filtered by
' the supplier on the parent form and keeps only rows whose IMEI_TERIMA is still empty. Saving
' validates the serial, writes three statements in one transaction, clears the inputs for the next
' serial and refreshes the parent form's grid. The lookups and saves share the sSQL variable, and
' prompt results are read from sValues after ShowPrompt returns True.
Imports MySql.Data.MySqlClient
Imports BELREVEX
Public Class frmTerimaUangSupplierInput
    ''' <summary>
    ''' Runs on every activation, not just on first load, so the cursor goes back to the serial
    ''' field whenever the dialog regains focus.
    ''' </summary>
    Private Sub frmTerimaUangSupplierInput_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        txtSNLama.Focus()
    End Sub

    ''' <summary>
    ''' Escape does the same as SimpleButton2: it blanks every input, resets the price to zero and
    ''' closes the dialog.
    ''' </summary>
    Private Sub frmTerimaUangSupplierInput_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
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

    Private Sub frmTerimaUangSupplierInput_Load(sender As Object, e As EventArgs) Handles MyBase.Load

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
    ''' Opens a lookup grid of this supplier's unreceived return serials. The eight column captions,
    ''' widths and visibility flags line up with the eight SELECT columns, so the last two columns
    ''' (KLP, KODE) get width 0 and False and stay hidden. The sValues indexes follow that SELECT
    ''' order: 0 SN, 1 NAMA, 2 BUKTI, 3 GD, 4 HARGA, 5 KERUSAKAN, 6 KLP, 7 KODE.
    ''' </summary>
    Private Sub txtSNLama_ButtonClick(NBSender As Object, E As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtSNLama.ButtonClick
        sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
        sSQL = sSQL & "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
        sSQL = sSQL & "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtSupp.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf

        If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, New Boolean() {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
            txtSNLama.Text = sValues(0)
            txtNoFaktur.Text = sValues(2)
            txtNamaBarang.Text = sValues(1)
            ' The price passes through CDbl, so an empty or non-numeric HARGA text throws here.
            txtHarga.Value = CDec(CDbl(sValues(4)))
            txtKlpRetur.Text = sValues(6)
            txtKodeRetur.Text = sValues(7)
            txtGD_RETUR.Text = sValues(3)
            memoKerusakan.Text = sValues(5)
        End If
    End Sub

    ''' <summary>
    ''' Fills the details when the typed serial passes bValidFieldValue with the unreceived
    ''' condition. The detail query also filters on the parent form's supplier. So if the serial is
    ''' unreceived but belongs to another supplier's return, no row comes back and the fields keep
    ''' whatever values they held before.
    ''' </summary>
    Private Sub txtSNLama_EditValueChanged(sender As Object, e As EventArgs) Handles txtSNLama.EditValueChanged
        If bValidFieldValue("TRETURBELI2C", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "' AND IFNULL(IMEI_TERIMA,'')=''") Then
            sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtSupp.Text) & "' AND C.SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf

            Dim DS As New DataSet
            DS = GetDataSet("TRETURBELI2C", sSQL)
            ' If several return lines match, only the first row is used.
            If DS.Tables("TRETURBELI2C").Rows.Count > 0 Then
                txtNoFaktur.Text = DS.Tables("TRETURBELI2C").Rows(0)("BUKTI").ToString
                txtKlpRetur.Text = DS.Tables("TRETURBELI2C").Rows(0)("KLP").ToString
                txtKodeRetur.Text = DS.Tables("TRETURBELI2C").Rows(0)("KODE").ToString
                txtNamaBarang.Text = DS.Tables("TRETURBELI2C").Rows(0)("NAMA").ToString
                txtGD_RETUR.Text = DS.Tables("TRETURBELI2C").Rows(0)("GD").ToString
                txtHarga.Value = CDec(CDbl(DS.Tables("TRETURBELI2C").Rows(0)("HARGA")))
                memoKerusakan.Text = DS.Tables("TRETURBELI2C").Rows(0)("KERUSAKAN").ToString
            End If
        Else
            ' When the check fails, every detail field is blanked and the price reset to zero,
            ' leaving the typed serial in place.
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
    ''' Enter on an empty serial opens the same lookup as the button. Enter with a serial already
    ''' typed moves on to the price. F1 always opens the lookup, whatever the field holds.
    ''' </summary>
    Private Sub txtSNLama_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSNLama.KeyDown
        If e.KeyCode = Keys.Enter Then
            If txtSNLama.Text = "" Then
                sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
                sSQL = sSQL & "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtSupp.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf

                If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, New Boolean() {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                    txtSNLama.Text = sValues(0)
                    txtNoFaktur.Text = sValues(2)
                    txtNamaBarang.Text = sValues(1)
                    txtHarga.Value = CDec(CDbl(sValues(4)))
                    txtKlpRetur.Text = sValues(6)
                    txtKodeRetur.Text = sValues(7)
                    txtGD_RETUR.Text = sValues(3)
                    memoKerusakan.Text = sValues(5)
                End If
            Else
                ' From the price field, Enter triggers the save through txtHarga_KeyDown.
                txtHarga.Focus()
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            sSQL = "SELECT C.SN,B.NAMA,A.NO_FAKTUR AS BUKTI,B.GD,B.HARGA,C.KERUSAKAN,B.KLP,B.KODE FROM TRETURBELI2A A" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR" & vbCrLf
            sSQL = sSQL & "INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG WHERE A.SUPP='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtSupp.Text) & "' AND IFNULL(C.IMEI_TERIMA,'')=''" & vbCrLf

            If ShowPrompt("Prompt Serial Numbers", sSQL, "STATUS_SN", New String() {"Serial Numbers", "Nama Barang", "No. Faktur", "Gudang", "Harga", "Kerusakan", " ", " "}, True, New String() {"SN"}, New Integer() {140, 300, 150, 100, 150, 250, 0, 0}, New Boolean() {True, True, True, True, True, True, False, False}, enumMaster.BUKAN_MASTER, eJTrans.Master, "", "") = True Then
                txtSNLama.Text = sValues(0)
                txtNoFaktur.Text = sValues(2)
                txtNamaBarang.Text = sValues(1)
                txtHarga.Value = CDec(CDbl(sValues(4)))
                txtKlpRetur.Text = sValues(6)
                txtKodeRetur.Text = sValues(7)
                txtGD_RETUR.Text = sValues(3)
                memoKerusakan.Text = sValues(5)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves one serial. First it checks that the serial is not empty, exists in STATUS_SN and came
    ''' from the parent form's supplier. Then it runs three statements on a new connection and
    ''' transaction and commits only if all of them report success.
    ''' </summary>
    Private Sub SimpanData()
        Dim MyTrans As MySqlTransaction = Nothing
        Try
            If txtSNLama.Text = "" Then
                MsgBox("Imei Retur tidak boleh kosong.", MsgBoxStyle.Information, "Pesan")
                txtSNLama.Focus()
                Exit Sub
            End If
            If bValidFieldValue("STATUS_SN", "SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'") = False Then
                MsgBox("Imei tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSNLama.Focus()
                Exit Sub
            End If

            ' Takes the newest return document for this serial (NO_FAKTUR descending, LIMIT 1).
            ' When the serial has no return row at all, the supplier check is skipped and saving
            ' goes on.
            sSQL = "SELECT A.SUPP,C.SN,C.INPOS FROM TRETURBELI2A A INNER JOIN TRETURBELI2B B ON A.NO_FAKTUR=B.NO_FAKTUR INNER JOIN TRETURBELI2C C ON B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "' ORDER BY A.NO_FAKTUR DESC LIMIT 1"
            Dim dr As DataSet = New DataSet
            dr = GetDataSet("RETUR", sSQL)
            If dr.Tables("RETUR").Rows.Count > 0 Then
                If dr.Tables("RETUR").Rows(0)("SUPP").ToString() <> frmTerimaUangSupplier.txtSupp.Text Then
                    MsgBox("Imei bukan dari supplier yang sama pada saat retur.", MsgBoxStyle.Exclamation)
                    txtSNLama.Focus()
                    StatusSN(txtSNLama.Text, "", False)
                    Exit Sub
                End If
            End If

            ' INPOS is read once before the transaction and written into both TTERIMAUANGB and
            ' STATUS_SN.
            Dim sInpos As String = GetINPOS(txtSNLama.Text)

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            MyTrans = CON.BeginTransaction()
            ' bSuccess gathers the results of all three statements. A failed statement does not
            ' stop the later ones from running, but any single failure leads to a rollback.
            Dim bSuccess As Boolean = True

            ' NO_FAKTUR comes from the parent form's document. REF_RETUR and TGL_RETUR are looked
            ' up from TRETURBELI2A by the return number in txtNoFaktur. If that return row has no
            ' usable TGL, CDate throws and control moves to the Catch block. The price is
            ' formatted with InvariantCulture so the decimal separator is always a dot: 1500.5
            ' becomes '1500.5' in every locale.
            sSQL = "INSERT INTO TTERIMAUANGB(NO_FAKTUR,SN,KLP,KODE,INPOS,NAMA,KERUSAKAN,NO_RETUR,REF_RETUR,TGL_RETUR,NILAI_RETUR,GD) VALUES (" & vbCrLf
            sSQL = sSQL & "'" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtFaktur.Text) & "'," & _
                            "'" & MySqlHelper.EscapeString(txtSNLama.Text) & "'," & _
                            "'" & MySqlHelper.EscapeString(txtKlpRetur.Text) & "'," & _
                            "'" & MySqlHelper.EscapeString(txtKodeRetur.Text) & "'," & _
                            "'" & MySqlHelper.EscapeString(sInpos) & "'," & _
                            "'" & MySqlHelper.EscapeString(txtNamaBarang.Text) & "'," & _
                            "'" & MySqlHelper.EscapeString(memoKerusakan.Text) & "'," & _
                            "'" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "'," & _
                            "'" & MySqlHelper.EscapeString(GetFieldValue("TRETURBELI2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "'", "REF", "").ToString) & "'," & _
                            "'" & CDate(GetFieldValue("TRETURBELI2A", "NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "'", "TGL", "")).ToString("yyyy/MM/dd HH:mm:ss") & "'," & _
                            "'" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "'," & _
                            "'" & MySqlHelper.EscapeString(txtGD_RETUR.Text) & "')"

            If bExecuteSQL(sSQL, True, False) = False Then
                bSuccess = False
            End If

            ' Marks the return line as received by stamping the receipt document, serial, price,
            ' date and reference, and sets KLP_TERIMA, KODE_TERIMA and NAMA_TERIMA to empty.
            ' TGL_TERIMA stores only the date, while STATUS_SN below stores the date with the
            ' time.
            sSQL = "UPDATE TRETURBELI2C SET BUKTI_TERIMA='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtFaktur.Text) & "',IMEI_TERIMA='" & MySqlHelper.EscapeString(txtSNLama.Text) & "',HARGA_TERIMA='" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & "',KLP_TERIMA='',KODE_TERIMA='',NAMA_TERIMA='',TGL_TERIMA='" & frmTerimaUangSupplier.dtTgl.DateTime.ToString("yyyy/MM/dd") & "',REF_TERIMA='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtRef.Text) & "' WHERE NO_FAKTUR='" & MySqlHelper.EscapeString(txtNoFaktur.Text) & "' AND SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'"

            If bExecuteSQL(sSQL, True, False) = False Then
                bSuccess = False
            End If

            ' Moves the serial's status to MK='K' under form code M1, sets its location to the
            ' return warehouse with the warehouse name looked up from MGUDANG, and clears
            ' GD2/NGD2. HARGA is written as a plain, unquoted number.
            sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & MySqlHelper.EscapeString(sInpos) & "',JFORM='M1',NFORM='Terima Uang Retur',BUKTI='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtFaktur.Text) & "',REF='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtRef.Text) & "',"
            sSQL = sSQL & "TGL='" & frmTerimaUangSupplier.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtSupp.Text) & "',NRELASI='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtNamaSupp.Text) & "',GD='" & MySqlHelper.EscapeString(txtGD_RETUR.Text) & "',NGD='" & MySqlHelper.EscapeString(GetFieldValue("MGUDANG", "KODE='" & MySqlHelper.EscapeString(txtGD_RETUR.Text) & "'", "NAMA", "").ToString) & "',"
            sSQL = sSQL & "GD2='',NGD2='',HARGA=" & txtHarga.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & MySqlHelper.EscapeString(frmTerimaUangSupplier.txtKet.Text) & "',KERUSAKAN='" & MySqlHelper.EscapeString(memoKerusakan.Text) & "' WHERE SN='" & MySqlHelper.EscapeString(txtSNLama.Text) & "'"

            If bExecuteSQL(sSQL, True, False) = False Then
                bSuccess = False
            End If

            ' On success the inputs are cleared and focus returns to the serial field, so the
            ' dialog stays open for the next serial.
            If bSuccess = True Then
                MyTrans.Commit()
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
                ' A rollback shows no message here. The connection is closed and the parent grid
                ' refreshed on both paths.
                MyTrans.Rollback()
            End If

            CON.Close()

            ' Reloads the parent form's detail grid for its current document number so the new
            ' line appears there.
            frmTerimaUangSupplier.RefreshGrid(frmTerimaUangSupplier.txtFaktur.Text, "")
        Catch ex As Exception
            ' Any exception, including one raised before the transaction began, goes through
            ' BatalkanTransaksi with the current transaction and connection, and the message is
            ' then shown.
            BatalkanTransaksi(MyTrans, CON)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        SimpanData()
    End Sub

    ''' <summary>
    ''' Enter in the price field saves through SimpleButton1, the same path as clicking the button.
    ''' </summary>
    Private Sub txtHarga_KeyDown(sender As Object, e As KeyEventArgs) Handles txtHarga.KeyDown
        If e.KeyCode = Keys.Enter Then
            SimpleButton1.PerformClick()
        End If
    End Sub
End Class
