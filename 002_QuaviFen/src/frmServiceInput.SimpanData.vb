' Checks the service entry form (serial/IMEI, customer, the unit's current service status, damage
' text), fills in a missing item group and code from MBARANG, and for a new entry writes a
' TSERVICEB row plus a STATUS_SERVICE row for the serial. When the unit is own stock it also flags
' STATUS_SN. Values are joined into SQL text: strings go through Esc, dates use yyyy/MM/dd
' HH:mm:ss and numbers use invariant culture. The writes run on the shared CON connection inside a
' transaction that is committed only when every bExecuteSQL call succeeds. After the commit the
' parent frmService grid is refreshed, and that form also supplies the order number, DPP number,
' date and note.
Imports System.Data.Odbc
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports DevExpress.XtraReports.UI
Imports System
Imports System.Drawing.Printing
Imports BELREVEX.CELLULAR

Partial Public Class frmServiceInput
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns False when any check fails or any write fails, and returns True only after the
    ''' transaction has been committed.
    ''' </summary>
    Private Function SimpanData() As Boolean
        ' The serial is checked first because every lookup below, and both inserts, are keyed on
        ' txtSN.
        If txtSN.Text = "" Then
            MsgBox("IMEI tidak ditemukan.", MsgBoxStyle.Information, "Pesan")
            txtSN.Focus()
            Return False
        End If

        If txtPelanggan.Text = "" Then
            MsgBox("Pelanggan harus diisi.", MsgBoxStyle.Information, "Pesan")
            txtPelanggan.Focus()
            Return False
        Else
            ' bValidFieldValue is used here as an existence test: the customer code must match a
            ' KODE in MPELANGGAN.
            If bValidFieldValue("MPELANGGAN", "KODE='" & Esc(txtPelanggan.Text) & "'") = False Then
                MsgBox("Pelanggan tidak ditemukan.", MsgBoxStyle.Information, "Pesan")
                txtPelanggan.Focus()
                Return False
            End If
        End If

        ' The status check runs only when the serial already has a STATUS_SERVICE row, and the
        ' JFORM recorded there decides whether a new service entry is allowed.
        If bValidFieldValue("STATUS_SERVICE", "SN='" & Esc(txtSN.Text) & "'") Then
            ' S5, S5B, S6, S7 and S8 pass at once. S4 and S6B block only when a matching row is
            ' found below. Any other code, including the 'S1' this function writes and an empty
            ' value, shows StatusService and refuses. For example, a serial already saved through
            ' this form carries JFORM 'S1', so saving it a second time is rejected.
            Select Case GetFieldValue("STATUS_SERVICE", "SN='" & Esc(txtSN.Text) & "'", "JFORM", "").ToString
                Case "S4" 'FORM SERVICE PUSAT
                    ' Looks for the newest TPOTONGNOTASERVICE row for the serial, by INPOS, whose
                    ' STOCK is not 'Y'; NULL counts as 'N'. Any such row blocks the save.
                    sSQL = "SELECT * FROM TPOTONGNOTASERVICE WHERE SN='" & Esc(txtSN.Text) & "' AND IFNULL(STOCK,'N')<>'Y' ORDER BY INPOS DESC LIMIT 1"
                    Dim ds3 As New DataSet
                    ds3 = GetDataSet("TPOTONGNOTASERVICE", sSQL)
                    If ds3.Tables("TPOTONGNOTASERVICE").Rows.Count > 0 Then
                        StatusService(txtSN.Text)
                        txtSN.Focus()
                        Return False
                    End If
                Case "S5", "S5B"
                Case "S6" 'PEMBELIAN BEKAS
                Case "S6B" 'FORM SERVICE TOKO
                    ' Same test against TKEMBALISERVICEB, matched on a non-empty SN2 where
                    ' MILIK_SENDIRI is not 'Y'.
                    sSQL = "SELECT * FROM TKEMBALISERVICEB WHERE SN2='" & Esc(txtSN.Text) & "' AND IFNULL(SN2,'')<>'' AND IFNULL(MILIK_SENDIRI,'N')<>'Y' ORDER BY INPOS2 DESC LIMIT 1"
                    Dim ds4 As New DataSet
                    ds4 = GetDataSet("TKEMBALISERVICEB", sSQL)
                    If ds4.Tables("TKEMBALISERVICEB").Rows.Count > 0 Then
                        StatusService(txtSN.Text)
                        txtSN.Focus()
                        Return False
                    End If
                Case "S7", "S8"
                Case Else
                    StatusService(txtSN.Text)
                    txtSN.Focus()
                    Return False

            End Select
        End If

        ' Only the first damage field is required; the second and third may be empty.
        If txtKerusakan1.Text = "" Then
            MsgBox("Kerusakan harus diisi.", MsgBoxStyle.Information, "Pesan")
            txtKerusakan1.Focus()
            Return False
        End If

        ' A blank item group or code is looked up in MBARANG by the item name shown in
        ' txtTipeBarang.
        If txtKLP.Text = "" Then txtKLP.Text = GetFieldValue("MBARANG", "NAMA='" & Esc(txtTipeBarang.Text) & "'", "KLP", "").ToString()
        If txtKODE.Text = "" Then txtKODE.Text = GetFieldValue("MBARANG", "NAMA='" & Esc(txtTipeBarang.Text) & "'", "KODE", "").ToString()
        ' A term of zero sets the finish date to the current moment.
        If txtTerm.Value = 0 Then dtJTGL.DateTime = Now()

        ' Inserts happen only when bEdit is False.
        If bEdit = False Then
            ' Joins the captions of the checked cause boxes, each followed by ';'. For example,
            ' with boxes 0 and 2 checked and captions A and C, the string is "A;C;", and TrimEnd
            ' in the SQL stores "A;C".
            Dim sSEBAB As String = IIf(CheckEdit0.Checked, CheckEdit0.Text & ";", "") & IIf(CheckEdit1.Checked, CheckEdit1.Text & ";", "") & IIf(CheckEdit2.Checked, CheckEdit2.Text & ";", "")
            ' The accessory list follows the order 12, 3 to 11, then 13. Box 13 adds the free text
            ' in txtLain2 instead of its own caption.
            Dim sKELENGKAPAN As String = IIf(CheckEdit12.Checked, CheckEdit12.Text & ";", "") & IIf(CheckEdit3.Checked, CheckEdit3.Text & ";", "") & IIf(CheckEdit4.Checked, CheckEdit4.Text & ";", "") & IIf(CheckEdit5.Checked, CheckEdit5.Text & ";", "")
            sKELENGKAPAN = sKELENGKAPAN & IIf(CheckEdit6.Checked, CheckEdit6.Text & ";", "") & IIf(CheckEdit7.Checked, CheckEdit7.Text & ";", "") & IIf(CheckEdit8.Checked, CheckEdit8.Text & ";", "")
            sKELENGKAPAN = sKELENGKAPAN & IIf(CheckEdit9.Checked, CheckEdit9.Text & ";", "") & IIf(CheckEdit10.Checked, CheckEdit10.Text & ";", "") & IIf(CheckEdit11.Checked, CheckEdit11.Text & ";", "") & IIf(CheckEdit13.Checked, txtLain2.Text & ";", "")

            ' CON is replaced with a new open connection. The Finally block closes it on every
            ' exit, including the Return statements inside the Try.
            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Try
            Dim trans As MySqlTransaction
            trans = CON.BeginTransaction()
            Dim bOK As Boolean = True
            ' The same INPOS value is written to both TSERVICEB and STATUS_SERVICE.
            Dim sINPOS As String = GetINPOS(txtSN.Text)

            ' The value list built in the next lines must keep exactly this column order.
            sSQL = "INSERT INTO TSERVICEB(RECNUM_SN,NO_ORDER,KLP,KODE,SN,NAMA,SUPP,FAKTUR_BELI,TGL_BELI,THN_BELI,BLN_BELI,HARI_BELI,PELANGGAN,NPELANGGAN,FAKTUR_JUAL,TELP,TGL_JUAL,THN_JUAL,BLN_JUAL,HARI_JUAL,KERUSAKAN1,KERUSAKAN2,KERUSAKAN3,SEBAB1,SEBAB2,SEBAB3,SEBAB_KET,GARANSI,GARANSI_KET,KELENGKAPAN1,KELENGKAPAN2,KELENGKAPAN3,KELENGKAPAN4,KELENGKAPAN5,KELENGKAPAN6,KELENGKAPAN7,KELENGKAPAN8,KELENGKAPAN9,KELENGKAPAN10,KELENGKAPAN11,KELENGKAPAN_KET,NO_KG,TERM,TGL_FINISH,BIAYA,KONDISI,KONDISI_KET,INPOS,KETERANGAN) VALUES (" & vbCrLf
            sSQL = sSQL & "'" & Esc(sRecnum) & "','" & Esc(frmService.txtNoOrder.Text) & "','" & Esc(txtKLP.Text) & "','" & Esc(txtKODE.Text) & "','" & Esc(txtSN.Text) & "','" & Esc(txtTipeBarang.Text) & "','" & Esc(txtSupp.Text) & "','" & Esc(txtFakturBeli.Text) & "','" & Format(dtTglBeli.DateTime, "yyyy/MM/dd HH:mm:ss") & "','" & Esc(lblTahunBeli.Text) & "','" & Esc(lblBulanBeli.Text) & "','" & Esc(lblHariBeli.Text) & "'," & vbCrLf
            sSQL = sSQL & "'" & Esc(txtPelanggan.Text) & "','" & Esc(txtNamaPelanggan.Text) & "','" & Esc(txtFakturJual.Text) & "','" & Esc(txtTelp.Text) & "','" & Format(dtTglJual.DateTime, "yyyy/MM/dd HH:mm:ss") & "','" & Esc(lblTahunJual.Text) & "','" & Esc(lblBulanJual.Text) & "','" & Esc(lblHariJual.Text) & "','" & Esc(txtKerusakan1.Text) & "','" & Esc(txtKerusakan2.Text) & "','" & Esc(txtKerusakan3.Text) & "'," & vbCrLf
            ' GARANSI stores the combo's selected index and GARANSI_KET stores its text.
            sSQL = sSQL & "'" & IIf(CheckEdit0.Checked, "Y", "N") & "','" & IIf(CheckEdit1.Checked, "Y", "N") & "','" & IIf(CheckEdit2.Checked, "Y", "N") & "','" & Esc(sSEBAB.TrimEnd(";")) & "','" & cboGaransi.SelectedIndex & "','" & Esc(cboGaransi.Text) & "'," & vbCrLf
            ' KELENGKAPAN1 to 9 map to CheckEdit3 to 11, KELENGKAPAN10 maps to CheckEdit12 and
            ' KELENGKAPAN11 maps to CheckEdit13.
            sSQL = sSQL & "'" & IIf(CheckEdit3.Checked, "Y", "N") & "','" & IIf(CheckEdit4.Checked, "Y", "N") & "','" & IIf(CheckEdit5.Checked, "Y", "N") & "','" & IIf(CheckEdit6.Checked, "Y", "N") & "','" & IIf(CheckEdit7.Checked, "Y", "N") & "','" & IIf(CheckEdit8.Checked, "Y", "N") & "','" & IIf(CheckEdit9.Checked, "Y", "N") & "','" & IIf(CheckEdit10.Checked, "Y", "N") & "','" & IIf(CheckEdit11.Checked, "Y", "N") & "','" & IIf(CheckEdit12.Checked, "Y", "N") & "','" & IIf(CheckEdit13.Checked, "Y", "N") & "','" & Esc(sKELENGKAPAN.TrimEnd(";")) & "'," & vbCrLf
            ' Term and cost use invariant culture so the decimal separator is always '.', for
            ' example 150000.5 and not "150000,5" under an Indonesian locale.
            sSQL = sSQL & "'" & Esc(txtNoKG.Text) & "'," & txtTerm.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & Format(dtJTGL.DateTime, "yyyy/MM/dd HH:mm:ss") & "'," & txtBiaya.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & cboKondisi.SelectedIndex & "','" & Esc(cboKondisi.Text) & "','" & Esc(sINPOS) & "','" & Esc(txtKet.Text) & "')" & vbCrLf
            ' A failure only clears bOK. The later statements still run, and the decision to roll
            ' back is made at the end.
            If bExecuteSQL(sSQL, True, False) = False Then bOK = False

            Dim bMilikSendiri As Boolean = False
            ' The warehouse code and the ownership marker come from STATUS_SN. MK equal to "M", in
            ' any case, marks the unit as own stock.
            Dim sGD As String = GetFieldValue("STATUS_SN", "SN='" & Esc(txtSN.Text) & "'", "GD", "").ToString()
            If GetFieldValue("STATUS_SN", "SN='" & Esc(txtSN.Text) & "'", "MK", "").ToString().ToUpper() = "M" Then bMilikSendiri = True
            ' Inserts a STATUS_SERVICE row when the serial has none, otherwise updates the
            ' existing row.
            If bValidFieldValue("STATUS_SERVICE", "SN='" & Esc(txtSN.Text) & "'") = False Then
                ' This table has only nine accessory flags, filled from CheckEdit3 to 11. Boxes 12
                ' and 13 reach it only through KELENGKAPAN_KET. The row is written with MK 'M',
                ' JFORM 'S1' and LOKASI 1.
                sSQL = "INSERT INTO STATUS_SERVICE(SN,KLP,KODE,NAMA,MK,INPOS,JFORM,NFORM,BUKTI,REF,TGL,RELASI,NRELASI,GD,NGD,GD2,NGD2,HARGA,KET,MILIK,SUPP,FAKTUR_BELI,TGL_BELI,THN_BELI,BLN_BELI,HARI_BELI,PELANGGAN,NPELANGGAN,FAKTUR_JUAL,TELP,TGL_JUAL,THN_JUAL,BLN_JUAL,HARI_JUAL,KERUSAKAN1,KERUSAKAN2,KERUSAKAN3,SEBAB1,SEBAB2,SEBAB3,SEBAB_KET,GARANSI,GARANSI_KET,KELENGKAPAN1,KELENGKAPAN2,KELENGKAPAN3,KELENGKAPAN4,KELENGKAPAN5,KELENGKAPAN6,KELENGKAPAN7,KELENGKAPAN8,KELENGKAPAN9,KELENGKAPAN_KET,NO_KG,TERM,TGL_FINISH,BIAYA,KONDISI,KONDISI_KET,LOKASI)"
                sSQL = sSQL & "VALUES ('" & Esc(txtSN.Text) & "','" & Esc(txtKLP.Text) & "','" & Esc(txtKODE.Text) & "','" & Esc(txtTipeBarang.Text) & "','M','" & Esc(sINPOS) & "','S1','Form Service','" & Esc(frmService.txtNoOrder.Text) & "',"
                sSQL = sSQL & "'" & Esc(frmService.txtNoDPP.Text) & "','" & frmService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                sSQL = sSQL & "'" & Esc(txtPelanggan.Text) & "','" & Esc(txtNamaPelanggan.Text) & "','" & Esc(sGD) & "','" & Esc(GetFieldValue("MGUDANG", "KODE='" & Esc(sGD) & "'", "NAMA", "").ToString()) & "',"
                ' GD2 and NGD2 are left empty, and HARGA is copied from the serial's STATUS_SN
                ' price.
                sSQL = sSQL & "'',''," & CDbl(GetFieldValue("STATUS_SN", "SN='" & Esc(txtSN.Text) & "'", "HARGA", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & Esc(frmService.txtKet.Text) & "','" & IIf(bMilikSendiri, "Y", "N") & "',"
                sSQL = sSQL & "'" & Esc(txtSupp.Text) & "','" & Esc(txtFakturBeli.Text) & "','" & Format(dtTglBeli.DateTime, "yyyy/MM/dd HH:mm:ss") & "','" & Esc(lblTahunBeli.Text) & "','" & Esc(lblBulanBeli.Text) & "','" & Esc(lblHariBeli.Text) & "'," & vbCrLf
                sSQL = sSQL & "'" & Esc(txtPelanggan.Text) & "','" & Esc(txtNamaPelanggan.Text) & "','" & Esc(txtFakturJual.Text) & "','" & Esc(txtTelp.Text) & "','" & Format(dtTglJual.DateTime, "yyyy/MM/dd HH:mm:ss") & "','" & Esc(lblTahunJual.Text) & "','" & Esc(lblBulanJual.Text) & "','" & Esc(lblHariJual.Text) & "','" & Esc(txtKerusakan1.Text) & "','" & Esc(txtKerusakan2.Text) & "','" & Esc(txtKerusakan3.Text) & "'," & vbCrLf
                sSQL = sSQL & "'" & IIf(CheckEdit0.Checked, "Y", "N") & "','" & IIf(CheckEdit1.Checked, "Y", "N") & "','" & IIf(CheckEdit2.Checked, "Y", "N") & "','" & Esc(sSEBAB.TrimEnd(";")) & "','" & cboGaransi.SelectedIndex & "','" & Esc(cboGaransi.Text) & "'," & vbCrLf
                sSQL = sSQL & "'" & IIf(CheckEdit3.Checked, "Y", "N") & "','" & IIf(CheckEdit4.Checked, "Y", "N") & "','" & IIf(CheckEdit5.Checked, "Y", "N") & "','" & IIf(CheckEdit6.Checked, "Y", "N") & "','" & IIf(CheckEdit7.Checked, "Y", "N") & "','" & IIf(CheckEdit8.Checked, "Y", "N") & "','" & IIf(CheckEdit9.Checked, "Y", "N") & "','" & IIf(CheckEdit10.Checked, "Y", "N") & "','" & IIf(CheckEdit11.Checked, "Y", "N") & "','" & Esc(sKELENGKAPAN.TrimEnd(";")) & "'," & vbCrLf
                sSQL = sSQL & "'" & Esc(txtNoKG.Text) & "'," & txtTerm.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & Format(dtJTGL.DateTime, "yyyy/MM/dd HH:mm:ss") & "'," & txtBiaya.Value.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & cboKondisi.SelectedIndex & "','" & Esc(cboKondisi.Text) & "',1)" & vbCrLf
                If bExecuteSQL(sSQL, True, False) = False Then bOK = False
            Else
                ' The update rewrites only the movement fields (form, document, relation,
                ' warehouse, price, ownership, location). Purchase, sale, damage and accessory
                ' columns keep their earlier values.
                sSQL = "UPDATE STATUS_SERVICE SET MK='M',NAMA='" & Esc(txtTipeBarang.Text) & "',INPOS='" & Esc(sINPOS) & "',JFORM='S1',NFORM='Form Service',BUKTI='" & Esc(frmService.txtNoOrder.Text) & "',REF='" & Esc(frmService.txtNoDPP.Text) & "',"
                sSQL = sSQL & "TGL='" & frmService.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & Esc(txtPelanggan.Text) & "',NRELASI='" & Esc(txtNamaPelanggan.Text) & "',GD='" & Esc(sGD) & "',NGD='" & Esc(GetFieldValue("MGUDANG", "KODE='" & Esc(sGD) & "'", "NAMA", "").ToString()) & "',"
                sSQL = sSQL & "GD2='',NGD2='',HARGA=" & CDbl(GetFieldValue("STATUS_SN", "SN='" & Esc(txtSN.Text) & "'", "HARGA", "")).ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & Esc(frmService.txtKet.Text) & "',MILIK='" & IIf(bMilikSendiri, "Y", "N") & "',LOKASI=1 WHERE SN='" & Esc(txtSN.Text) & "'"
                If bExecuteSQL(sSQL, True, False) = False Then bOK = False
            End If

            ' Own-stock units are also marked SERVICE='Y' in STATUS_SN, inside the same
            ' transaction.
            If bMilikSendiri Then
                sSQL = "UPDATE STATUS_SN SET SERVICE='Y' WHERE SN='" & Esc(txtSN.Text) & "'"
                If bExecuteSQL(sSQL, True, False) = False Then bOK = False
            End If

            ' The grid is refreshed only after a successful commit, so it reloads the saved lines
            ' of the current order.
            If bOK Then
                trans.Commit()
                frmService.RefreshGrid(frmService.txtNoOrder.Text)
                Return True
            Else
                trans.Rollback()
                Return False
            End If
            Finally
                CON.Close()
            End Try
        Else

        End If
    End Function

    ''' <summary>
    ''' Nothing becomes an empty string. Other values pass through MySqlHelper.EscapeString, which
    ''' escapes quotes and backslashes so the text can sit inside the single-quoted literals used
    ''' throughout SimpanData.
    ''' </summary>
    Private Function Esc(ByVal sValue As String) As String
        If sValue Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(sValue)
    End Function

End Class
