Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraCharts
Imports System.Math

Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Checks a scanned serial for a stock adjustment line and records its movement. On any failed
    ''' check it beeps, reselects the serial text and leaves STATUS_SN unchanged.
    ''' </summary>
    Private Sub InputSNAdjustment()
        Try
            ' sSN is already escaped and goes straight into the quoted WHERE clauses below.
            ' StatusSN and GetINPOS get the raw text instead.
            Dim sSN As String = SqlText(txtSerial.Text)
            ' The adjustment line's direction, looked up by sRecnuMBARANG, is empty when the line
            ' is not found. A value other than MASUK or KELUAR skips both direction checks, and
            ' the UPDATE below then writes the outgoing codes.
            Dim sJFORM As String = GetFieldValue("TADJUSTMENTSTOCKB", "RECNUM='" & SqlText(sRecnuMBARANG) & "'", "MK", "").ToString
            If bValidFieldValue("STATUS_SN", "SN='" & sSN & "'") = False Then
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            ' Incoming stock rejects a serial already marked M. Outgoing stock rejects one already
            ' marked K, or one held in a warehouse other than snGD.
            Select Case sJFORM.ToUpper
                Case "MASUK"
                    If GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "MK", "").ToString = "M" Then
                        fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                        StatusSN(txtSerial.Text, "", False)
                        txtSerial.Focus()
                        txtSerial.SelectionStart = 0
                        txtSerial.SelectionLength = txtSerial.Text.Length
                        Exit Sub
                    End If
                Case "KELUAR"
                    If GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "MK", "").ToString = "K" Then
                        fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                        StatusSN(txtSerial.Text, "", False)
                        txtSerial.Focus()
                        txtSerial.SelectionStart = 0
                        txtSerial.SelectionLength = txtSerial.Text.Length
                        Exit Sub
                    End If
                    If GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "GD", "").ToString <> snGD Then
                        fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                        StatusSN(txtSerial.Text, "", False)
                        txtSerial.Focus()
                        txtSerial.SelectionStart = 0
                        txtSerial.SelectionLength = txtSerial.Text.Length
                        Exit Sub
                    End If
            End Select

            ' The item is compared as "KLP.KODE" on both sides, e.g. "A" and "1" give "A.1", so
            ' group and code must both match.
            If (snKLP & "." & snKode).ToString <> (GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "KLP", "").ToString & "." & _
                                                   GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "KODE", "").ToString).ToString Then
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim SQLtrans As MySqlTransaction = CON.BeginTransaction
            ' Commit happens only while this flag is still True after the insert and the update. A
            ' False result or an exception from the update rolls back instead.
            bValidTransaction = True
            Dim INPOS As String = GetINPOS(txtSerial.Text)
            If InsertTableSN(INPOS, 0) Then
                Try
                    ' MASUK maps to MK 'M' and JFORM '7'. Every other direction maps to 'K' and
                    ' 'F'.
                    sSQL = "UPDATE STATUS_SN SET MK='" & IIf(sJFORM.ToUpper = "MASUK", "M", "K") & "',INPOS='" & SqlText(INPOS) & "',JFORM='" & IIf(sJFORM.ToUpper = "MASUK", "7", "F") & "',NFORM='" & IIf(sJFORM.ToUpper = "MASUK", "Adjustment Stock Masuk", "Adjustment Stock Keluar") & "',BUKTI='" & SqlText(txtNoFaktur.Text) & "',REF='" & SqlText(frmAdjustmentStock.txtRef.Text) & "',"
                    ' An adjustment has no partner, so RELASI and NRELASI are cleared. The
                    ' warehouse name is copied from MGUDANG for snGD.
                    sSQL = sSQL & "TGL='" & frmAdjustmentStock.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='',NRELASI='',GD='" & SqlText(snGD) & "',NGD='" & SqlText(GetFieldValue("MGUDANG", "KODE='" & SqlText(snGD) & "'", "NAMA", "").ToString) & "',"
                    sSQL = sSQL & "GD2='',NGD2='',HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlText(frmAdjustmentStock.txtKet.Text) & "' WHERE SN='" & sSN & "'"
                    If bExecuteSQL(sSQL, True, False) = False Then bValidTransaction = False
                Catch ex As Exception
                    bValidTransaction = False
                End Try
            End If

            If bValidTransaction Then
                SQLtrans.Commit()
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                SQLtrans.Rollback()
            End If
            CON.Close()
        Catch ex As Exception
            If CON IsNot Nothing Then CON.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a scanned serial to a purchase refund request. The serial must exist, come from the
    ''' request's supplier, and match the line's item.
    ''' </summary>
    Private Sub InputSNRefundBeli()
        Try
            Dim sSN As String = SqlText(txtSerial.Text)
            Dim sNota As String = SqlText(txtNoFaktur.Text)
            If bValidFieldValue("STATUS_SN", "SN='" & sSN & "'") Then
                ' The serial must appear in opening stock or in a purchase whose supplier is the
                ' request's supplier. An empty result rejects it.
                sSQL = "select * from(select c.SN,A.SUPP from TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where SN='" & sSN & "'" & vbCrLf
                sSQL = sSQL & "union all" & vbCrLf
                sSQL = sSQL & "select c.SN,A.SUPP from TBELIA A INNER JOIN TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.NO_FAKTUR=c.NO_FAKTUR and B.KLP=c.KLP and B.KODE=c.KODE where SN='" & sSN & "'"
                sSQL = sSQL & ") T1 where T1.SUPP='" & SqlText(frmPengajuanRefundBeli.txtSupp.Text) & "'" & vbCrLf
                Dim DS As New DataSet
                DS = GetDataSet("SUPPLIER", sSQL)
                If DS.Tables("SUPPLIER").Rows.Count <= 0 Then
                    MsgBox("Serial Number bukan dari Supplier " & frmPengajuanRefundBeli.txtNamaSupp.Text, MsgBoxStyle.Exclamation)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            Else
                MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            If (snKLP & "." & snKode).ToString <> (GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "KLP", "").ToString & "." & _
                                                   GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "KODE", "").ToString).ToString Then
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            ' The serial's current BUKTI becomes the invoice its request line is grouped under.
            Dim NO_FAKTUR As String = GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "BUKTI", "").ToString
            ' Request rows for this nota that have no invoice yet take this serial's invoice.
            sSQL = "UPDATE TPENGAJUANREFUNDBELIB SET FAKTUR='" & SqlText(NO_FAKTUR) & "' WHERE FAKTUR='' AND NO_NOTA='" & sNota & "'"
            ExecuteSQL(sSQL)

            ' When no row exists for this nota and invoice, the line sRecnuMBARANG is copied under
            ' the new invoice. This gives each invoice its own line.
            If bValidFieldValue("TPENGAJUANREFUNDBELIB", "NO_NOTA='" & sNota & "' AND FAKTUR='" & SqlText(NO_FAKTUR) & "'") = False Then
                sSQL = "INSERT INTO TPENGAJUANREFUNDBELIB(NO_NOTA,FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,INPOS)" & vbCrLf
                sSQL = sSQL & "SELECT NO_NOTA,'" & SqlText(NO_FAKTUR) & "' AS FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,HARGA_LAMA,HARGA,TOTAL,'" & SqlText(GetINPOS(snKLP & "." & snKode)) & "' AS INPOS FROM TPENGAJUANREFUNDBELIB WHERE RECNUM='" & SqlText(sRecnuMBARANG) & "'"
                ExecuteSQL(sSQL)
                bCtrl_F4 = True
            End If

            ' CInt fails on an empty RECNUM. The outer Catch then shows the error and ends the
            ' method before the serial row and the status update are written.
            Dim RECNUMBARANG As String = GetFieldValue("TPENGAJUANREFUNDBELIB", "NO_NOTA='" & sNota & "' AND FAKTUR='" & SqlText(NO_FAKTUR) & "'", "RECNUM", "").ToString
            Dim INPOS As String = GetINPOS(txtSerial.Text)
            sSQL = "INSERT INTO TPENGAJUANREFUNDBELIC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,GD,DOE,INPOS) " & vbCrLf
            ' DOE records the current clock time, while STATUS_SN.TGL uses the form's date.
            sSQL = sSQL & "VALUES (" & CInt(RECNUMBARANG) & ",'" & sNota & "','" & SqlText(snKLP) & "','" & SqlText(snKode) & "','" & sSN & "','" & SqlText(GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "GD", "").ToString) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & SqlText(INPOS) & "') " & vbCrLf
            ExecuteSQL(sSQL)

            sSQL = "UPDATE STATUS_SN SET MK='M',INPOS='" & SqlText(INPOS) & "',JFORM='9',NFORM='Pengajuan Refund Pembelian',BUKTI='" & sNota & "',REF='" & SqlText(frmPengajuanRefundBeli.txtRef.Text) & "',"
            sSQL = sSQL & "TGL='" & frmPengajuanRefundBeli.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & SqlText(frmPengajuanRefundBeli.txtSupp.Text) & "',NRELASI='" & SqlText(frmPengajuanRefundBeli.txtNamaSupp.Text) & "',"
            sSQL = sSQL & "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlText(frmPengajuanRefundBeli.txtKet.Text) & "' WHERE SN='" & sSN & "'"
            ExecuteSQL(sSQL)

            frmPengajuanRefundBeli.RefreshGrid(txtNoFaktur.Text, "")
            RefreshGrid(False)
            txtSerial.Text = ""
            txtSerial.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Records a scanned serial on a purchase refund. Refunds repeated at the same price are
    ''' blocked, and other repeats can need approval.
    ''' </summary>
    Private Sub InputSNRefundBeli2()
        Try
            Dim sSN As String = SqlText(txtSerial.Text)
            Dim sSupp As String = SqlText(frmRefundPembelian.txtSupp.Text)
            If bValidFieldValue("STATUS_SN", "SN='" & sSN & "'") Then

                ' Unlike the request path, this joins on RECNUM_BARANG, also accepts customer
                ' returns, and filters the supplier inside each branch.
                sSQL = "select * from(select c.SN,A.SUPP from TPERSEDIAANAWALA A INNER JOIN TPERSEDIAANAWALB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TPERSEDIAANAWALC c on B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "' AND A.SUPP='" & sSupp & "' " & vbCrLf
                sSQL = sSQL & "union all" & vbCrLf
                sSQL = sSQL & "select c.SN,A.SUPP from TBELIA A INNER JOIN TBELIB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TBELIC c on B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "' AND A.SUPP='" & sSupp & "' " & vbCrLf
                sSQL = sSQL & "union all" & vbCrLf
                sSQL = sSQL & "select c.SN,A.SUPP from TTERIMARETURA A INNER JOIN TTERIMARETURB B on A.NO_FAKTUR=B.NO_FAKTUR inner join TTERIMARETURC c on B.RECNUM=c.RECNUM_BARANG where c.SN='" & sSN & "' AND A.SUPP='" & sSupp & "' " & vbCrLf
                sSQL = sSQL & ") T1 " & vbCrLf
                Dim DS As New DataSet
                DS = GetDataSet("SUPPLIER", sSQL)
                If DS.Tables("SUPPLIER").Rows.Count <= 0 Then
                    fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                    MsgBox("Serial Number bukan dari Supplier " & frmRefundPembelian.txtNamaSupp.Text, MsgBoxStyle.Exclamation)
                    txtSerial.Focus()
                    txtSerial.SelectionStart = 0
                    txtSerial.SelectionLength = txtSerial.Text.Length
                    Exit Sub
                End If
            Else
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                MsgBox("Serial Number tidak ditemukan", MsgBoxStyle.Exclamation)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            If (snKLP & "." & snKode).ToString <> (GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "KLP", "").ToString & "." & _
                                                   GetFieldValue("STATUS_SN", "SN='" & sSN & "'", "KODE", "").ToString).ToString Then
                fPlaySound(Application.StartupPath & "\Sound\Error.wav")
                StatusSN(txtSerial.Text, "", False)
                txtSerial.Focus()
                txtSerial.SelectionStart = 0
                txtSerial.SelectionLength = txtSerial.Text.Length
                Exit Sub
            End If

            Dim DS1 As New DataSet
            ' Only the latest refund of this serial, by TGL, is compared with the new price.
            sSQL = "SELECT A.NO_NOTA,A.TGL,B.HARGA FROM TREFUNDBELIA A INNER JOIN TREFUNDBELIB B ON A.NO_NOTA=B.NO_NOTA INNER JOIN TREFUNDBELIC C ON B.NO_NOTA=C.NO_NOTA AND B.RECNUM=C.RECNUM_BARANG WHERE C.SN='" & sSN & "' ORDER BY TGL DESC LIMIT 1"
            DS1 = GetDataSet("REFUND", sSQL)
            If DS1.Tables("REFUND").Rows.Count > 0 Then
                ' An equal price blocks the scan outright, whatever the user's level.
                If snHarga = CDbl(DS1.Tables("REFUND").Rows(0).Item("HARGA")) Then
                    MsgBox("Harga sama dengan harga refund sebelumnya." & vbCrLf & _
                         "No Faktur : " & DS1.Tables("REFUND").Rows(0).Item("NO_NOTA") & vbCrLf & _
                         "Tanggal : " & CDate(DS1.Tables("REFUND").Rows(0).Item("TGL")).ToString("dd/MM/yyyy") & vbCrLf & _
                         "Harga : " & snHarga)
                    Exit Sub
                Else
                    Dim iCount As Integer = CInt(GetFieldCount("TREFUNDBELIC", "SN='" & sSN & "'", "SN"))
                    ' A setting of "0" requires approval. Any other value only reports the earlier
                    ' refund count and continues.
                    If GetFieldValue("MSYSTEM", "", "OTORISASI_REFUND_2X", "").ToString = "0" Then
                        Dim bLevel(2) As Boolean
                        ' An empty AUTHORIZED setting leaves that level False, so it never grants
                        ' approval.
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                            bLevel(0) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper)
                        End If
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                            bLevel(1) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper)
                        End If
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                            bLevel(2) = (iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper)
                        End If

                        ' A user whose level matches any configured level proceeds without a
                        ' prompt.
                        If bLevel(0) = False And bLevel(1) = False And bLevel(2) = False Then
                            ' The first scan shows the history and the password prompt, then
                            ' stops. When bAuthorized is already True it is reset here, so one
                            ' approval covers one serial.
                            If bAuthorized = False Then
                                frmPromptHistorisRefund.RefreshGrid(txtSerial.Text)
                                frmPromptHistorisRefund.Show(Me)

                                ' Only the AUTHORIZED level is named here, although AUTHORIZED2
                                ' and AUTHORIZED3 also pass.
                                frmAuthorized.lblInfo.Text = "SN : " & txtSerial.Text & " sudah pernah di refund pembelian sebanyak " & iCount & "x" & vbCrLf & vbCrLf & _
                                                   "Masukkan password dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                frmAuthorized.ShowDialog()
                                Exit Sub
                            Else
                                bAuthorized = False
                            End If
                        End If
                    Else
                        MsgBox("SN : " & txtSerial.Text & " sudah pernah di refund pembelian sebanyak " & iCount & "x")
                    End If
                End If
            End If

            CON = New MySqlConnection(CONNECTION_STRING)
            CON.Open()
            Dim SQLtrans As MySqlTransaction = CON.BeginTransaction
            bValidTransaction = True
            Dim INPOS As String = GetINPOS(txtSerial.Text)
            If InsertTableSN(INPOS, 0) Then
                Try
                    ' This update leaves MK and GD as they are, unlike the request and adjustment
                    ' updates.
                    sSQL = "UPDATE STATUS_SN SET INPOS='" & SqlText(INPOS) & "',JFORM='9',NFORM='Refund Pembelian',BUKTI='" & SqlText(txtNoFaktur.Text) & "',REF='" & SqlText(frmRefundPembelian.txtRef.Text) & "',"
                    ' sSupp was escaped when it was read, so it is not passed through SqlText
                    ' again.
                    sSQL = sSQL & "TGL='" & frmRefundPembelian.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & sSupp & "',NRELASI='" & SqlText(frmRefundPembelian.txtNamaSupp.Text) & "',"
                    sSQL = sSQL & "HARGA=" & snHarga.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",KET='" & SqlText(frmRefundPembelian.txtKet.Text) & "' WHERE SN='" & sSN & "'"
                    If bExecuteSQL(sSQL, True, False) = False Then
                        bValidTransaction = False
                    End If
                Catch ex As Exception
                    bValidTransaction = False
                End Try
                Dim selisih As Double = CDbl(GetFieldValue("TREFUNDBELIB", "RECNUM='" & SqlText(sRecnuMBARANG) & "'", "HARGA_LAMA-HARGA", ""))
            End If

            If bValidTransaction Then
                SQLtrans.Commit()
                RefreshGrid(False)
                txtSerial.Text = ""
                txtSerial.Focus()
            Else
                SQLtrans.Rollback()
            End If

            CON.Close()
        Catch ex As Exception
            If CON IsNot Nothing Then CON.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
