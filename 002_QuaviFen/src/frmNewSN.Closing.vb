Imports BELREVEX.CELLULAR
Partial Public Class frmNewSN
    Inherits DevExpress.XtraEditors.XtraForm

#Region "SERIAL NUMBER"
    ''' <summary>
    ''' Saves the entered serials into the document chosen by sn_Form, then refreshes that
    ''' document's grid and, for most kinds, its totals. For sales, the credit check runs after the
    ''' serials are saved and the totals recomputed.
    ''' </summary>
    Private Sub frmNewSN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Reset on every close attempt.
        bOtorisasiF4 = False
        Select Case sn_Form
            Case sForm.TBELIC
                Call UpdateGridBeli()
                frmPembelian.RefreshGrid(txtNoFaktur.Text, "")
                frmPembelian.HitungTotal()
            Case sForm.TPERSEDIAANAWALC
                Call UpdateGridAwal()
                frmPersediaanAwal.RefreshGrid(txtNoFaktur.Text, "")
            Case sForm.TJUALC
                Call JualClosing()
                Call UpdateGridJual()
                frmPenjualan2.RefreshGrid(txtNoFaktur.Text, "")
                frmPenjualan2.HitungTotal()
                Dim sKodePelanggan As String = frmPenjualan2.txtPelanggan.Text
                ' When LEVEL_HARGA_JUAL is not "1", the customer is read from frmPenjualan2
                ' instead of frmPenjualan.
                If GetFieldValue("MSYSTEM", "", "LEVEL_HARGA_JUAL", "").ToString <> "1" Then
                    sKodePelanggan = frmPenjualan2.txtPelanggan.Text
                End If
                Dim db As Double = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(sKodePelanggan) & "'", "KREDIT_LIMIT", "")
                ' A KREDIT_LIMIT of zero or less skips the credit check entirely.
                If db > 0 Then
                    Dim dAkhirKreditLimit As Double = GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(sKodePelanggan) & "'", "BATAS_KREDIT", "")
                    ' Only a negative BATAS_KREDIT triggers the warning or the password prompt.
                    If dAkhirKreditLimit < 0 Then
                        Dim bCheck(2) As Boolean
                        ' An empty configured level leaves its flag False, so it never matches the
                        ' user's level.
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper <> "" Then
                            bCheck(0) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper
                        End If
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper <> "" Then
                            bCheck(1) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED2", "").ToString.ToUpper
                        End If
                        If GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper <> "" Then
                            bCheck(2) = iLevelUser.ToUpper = GetFieldValue("MSYSTEM", "", "AUTHORIZED3", "").ToString.ToUpper
                        End If

                        If Not bCheck(0) And Not bCheck(1) And Not bCheck(2) Then
                            ' A set bAuthorized lets one close through and is cleared here, so the
                            ' next close is checked again.
                            If Not bAuthorized Then
                                ' ADMINISTRATOR only sees the warning, and the close goes ahead.
                                If sUserName.ToUpper <> "ADMINISTRATOR" Then
                                    ' The message names only the AUTHORIZED level, though
                                    ' AUTHORIZED2 and AUTHORIZED3 also pass the check above.
                                    frmAuthorized.lblInfo.Text = "Nilai Faktur melebihi sisa kredit limit." & vbCrLf _
                                        & "Sisa kredit limit sebesar Rp " & dAkhirKreditLimit.ToString("#,##0") & " ,-" & vbCrLf _
                                        & "Hapus beberapa IMEI sehingga sisa kredit limit di atas Rp 0,-" & vbCrLf _
                                        & "Atau" & vbCrLf _
                                        & "Masukkan password dengan level " & GetFieldValue("MSYSTEM", "", "AUTHORIZED", "").ToString.ToUpper & " untuk melanjutkan."
                                    frmAuthorized.ShowDialog()
                                    ' Discards the grid row's pending edit before the close is
                                    ' cancelled.
                                    Me.GridView1.CancelUpdateCurrentRow()
                                    ' Keeps this form open so serials can be removed. The early
                                    ' exit also skips the IMEITEMP cleanup and the bCtrl_F4 reset
                                    ' below.
                                    e.Cancel = True
                                    Exit Sub
                                Else
                                    MsgBox("Nilai Faktur melebihi sisa kredit limit." & vbCrLf _
                                        & "Sisa kredit limit sebesar Rp " & dAkhirKreditLimit.ToString("#,##0") & " ,-")
                                End If
                            Else
                                bAuthorized = False
                            End If
                        Else
                            ' A user at an authorized level is warned but not stopped.
                            MsgBox("Nilai Faktur melebihi sisa kredit limit." & vbCrLf _
                                        & "Sisa kredit limit sebesar Rp " & dAkhirKreditLimit.ToString("#,##0") & " ,-")
                        End If
                    End If

                End If

            Case sForm.TTRANSFERGUDANGC
                Call TransferGudangClosing()
                Call UpdateGridTransferGudang()
                frmTransferAntarGudang.RefreshGrid(txtNoFaktur.Text, "")
            Case sForm.TRETURBELIC
                ' With bCtrl_F4 set, the ShiftF4 routine runs in place of the grid update, refresh
                ' and totals.
                If bCtrl_F4 Then
                    Call ReturBeliShiftF4()
                Else
                    Call UpdateGridReturBeli()
                    frmReturPembelian.RefreshGrid(txtNoFaktur.Text, "")
                    frmReturPembelian.HitungTotal()
                End If

            Case sForm.TRETURJUALC
                Call UpdateGridReturJual()
                frmReturPenjualan.RefreshGrid(txtNoFaktur.Text, "")
                frmReturPenjualan.HitungTotal()
            Case sForm.TPENGAJUANREFUNDBELIC
                Call UpdateGridRefundBeli()
                frmPengajuanRefundBeli.RefreshGrid(txtNoFaktur.Text, "")
            Case sForm.TREFUNDBELIC
                Call UpdateGridRefundBeli2()
                frmRefundPembelian.RefreshGrid(txtNoFaktur.Text, "")
            Case sForm.TPENGAJUANREFUNDJUALC
                Call UpdateGridRefundJual()
                frmPengajuanRefundJual.RefreshGrid(txtNoFaktur.Text, "")
            Case sForm.TREFUNDJUALC
                Call UpdateGridRefundJual2()
                frmRefundPenjualan.RefreshGrid(txtNoFaktur.Text, "")

            Case sForm.TTUKARTAMBAHC
                ' Incoming trade-in serials only update the grid, while the other direction also
                ' saves them first.
                If eTukarTambah = enumTukarTambah.Masuk Then
                    Call UpdateGridTukarTambah()
                Else
                    Call TukarTambahClosing()
                    Call UpdateGridTukarTambah()
                End If
                frmTukarTambah.RefreshGrid(txtNoFaktur.Text, "")
            Case sForm.TADJUSTMENTSTOCKC
                Call UpdateGridAdjustmentStock()
                frmAdjustmentStock.RefreshGrid(txtNoFaktur.Text, "")
            Case sForm.TTERIMARETURC
                Call UpdateGridTerimaRetur()
                frmTerimaRetur.RefreshGrid(txtNoFaktur.Text, "")
                frmTerimaRetur.HitungTotal()
            Case sForm.TGANTIRETURC
                Call UpdateGridGantiRetur()
                frmGantiRetur.RefreshGrid(txtNoFaktur.Text, "")
                frmGantiRetur.HitungTotal()
            Case sForm.TRETURBELI2C
                If bCtrl_F4 Then
                    Call ReturBeli2ShiftF4()
                Else
                    Call UpdateGridReturBeli2()
                    frmReturPembelian2.RefreshGrid(txtNoFaktur.Text, "")
                    frmReturPembelian2.HitungTotal()
                End If

            Case sForm.TRETURJUAL2C
                Call UpdateGridReturJual2()
                frmReturPenjualan2.RefreshGrid(txtNoFaktur.Text, "")
                frmReturPenjualan2.HitungTotal()
        End Select

        ' Runs for every kind of document once its branch finishes, and discards this session's
        ' staged serials. A cancelled close exits earlier, so the staged rows survive for another
        ' edit.
        ExecuteSQL("DELETE FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "'")
        ' Cleared so the next use of this form starts without the Ctrl+F4 mode.
        bCtrl_F4 = False
    End Sub

    Private Sub JualClosing()
        ' Checked means rebuild: all TJUALB lines of the invoice are dropped, and the serials
        ' already in TJUALC are read back and linked to new lines. Unchecked reads only this
        ' session's staged rows flagged '1'.
        If CheckEdit1.Checked Then
            ExecuteSQL("DELETE FROM TJUALB WHERE NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' ")
            ' Columns are aliased to the IMEITEMP layout so the loop reads both sources alike. GD
            ' is blank, so the warehouse is fetched from STATUS_SN below.
            sSQL = "SELECT RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN,'' AS GD,RECNUM FROM TJUALC WHERE NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' "
        Else
            sSQL = "SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' AND FLAG='1'"
        End If

        Dim DS As New DataSet
        DS = GetDataSet("IMEITEMP", sSQL)
        ' With no rows, nothing is written and no progress form appears.
        If DS.Tables("IMEITEMP").Rows.Count > 0 Then
            frmProgress.Show(Me)
            frmProgress.Text = "Simpan IMEI"
            frmProgress.PB.Properties.Minimum = 0
            frmProgress.PB.Properties.Maximum = DS.Tables("IMEITEMP").Rows.Count
            frmProgress.PB.Properties.Step = 1
            frmProgress.PB.Position = 0

            For i As Integer = 0 To DS.Tables("IMEITEMP").Rows.Count - 1
                Dim sSN As String = DS.Tables("IMEITEMP").Rows(i)("SN").ToString
                If Not CheckEdit1.Checked Then
                    ' A serial already on this invoice is skipped, so staging the same serial
                    ' again adds nothing.
                    If bValidFieldValue("TJUALC", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' AND SN='" & EscapeSql(sSN) & "'") Then Continue For
                End If

                Dim sKodeKlp As String = DS.Tables("IMEITEMP").Rows(i)("KLP").ToString
                Dim sKodeMBarang As String = DS.Tables("IMEITEMP").Rows(i)("KODE").ToString
                Dim sGD As String = DS.Tables("IMEITEMP").Rows(i)("GD").ToString
                If CheckEdit1.Checked Then sGD = GetFieldValue("STATUS_SN", "SN='" & EscapeSql(sSN) & "'", "GD", "").ToString
                Dim dStdJual As Double = CType(GetFieldValue("MBARANG", "KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "'", "HJUAL", ""), Double)
                Dim sKodeMSATLokasi As String = DS.Tables("IMEITEMP").Rows(i)("INPOS").ToString
                Dim sNamaMBarang As String = GetFieldValue("MBARANG", "KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "'", "NAMA", "").ToString
                ' A customer price group replaces the HJUAL price with this item's STD_JUAL from
                ' MKLPHARGA.
                If GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(frmPenjualan2.txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString <> "" Then
                    dStdJual = CType(GetFieldValue("MKLPHARGA", "KODE_HARGA='" & EscapeSql(GetFieldValue("MPELANGGAN", "KODE='" & EscapeSql(frmPenjualan2.txtPelanggan.Text) & "'", "KLP_HARGA", "").ToString) & "' AND KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "'", "STD_JUAL", ""), Double)
                End If

                ' A TJUALB line is found or created here only when bCtrl_F4 is set. Otherwise
                ' sRecnuMBARANG keeps the value it already had, and every serial is linked to that
                ' line.
                If bCtrl_F4 Then
                    ' Lines are matched on invoice, group, code, warehouse and price, so serials
                    ' of one item at different prices get separate lines. Example: two serials at
                    ' 1,500,000 share one line, and a third at 1,450,000 gets a second line.
                    If Not bValidFieldValue("TJUALB", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' AND KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "' AND GD='" & EscapeSql(sGD) & "' AND HARGA=" & dStdJual & "") Then
                        Dim INPOS As String = GetINPOS(sKodeKlp & "." & sKodeMBarang)
                        Dim DSF4 As New DataSet
                        ' GET_SHIFTF4() supplies the ID_F4 value that is stored on the new line
                        ' and then used to read back its RECNUM.
                        DSF4 = GetDataSet("F4", "SELECT GET_SHIFTF4()")
                        Dim iF4 As Double = DSF4.Tables("F4").Rows(0).Item(0)
                        sSQL = "INSERT INTO TJUALB(NO_FAKTUR,KLP,KODE,TRACKING,NAMA,GD,QTY,SATUAN,DISC1,NILAI_DISC1,DISC2,NILAI_DISC2,DISC3,NILAI_DISC3,DISC,NILAI_DISC,HARGA,TOTAL,INPOS,ID_F4)"
                        sSQL += "VALUES ('" & EscapeSql(txtNoFaktur.Text) & "','" & EscapeSql(sKodeKlp) & "','" & EscapeSql(sKodeMBarang) & "',1,'" & EscapeSql(GetFieldValue("MBARANG", "KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "'", "NAMA", "").ToString) & "','" & EscapeSql(sGD) & "',"
                        sSQL += "0,'" & EscapeSql(GetFieldValue("MBARANG", "KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "'", "SATUAN", "").ToString) & "',0,0,0,0,0,0,0,0," & dStdJual & ",0,'" & EscapeSql(INPOS) & "','" & iF4 & "')"
                        Call ExecuteSQL(sSQL)
                        sRecnuMBARANG = GetFieldValue("TJUALB", "ID_F4='" & iF4 & "'", "RECNUM", "").ToString
                    Else
                        sRecnuMBARANG = GetFieldValue("TJUALB", "NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' AND KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "' AND GD='" & EscapeSql(sGD) & "' AND HARGA=" & dStdJual & "", "RECNUM", "").ToString
                    End If
                End If
                If CheckEdit1.Checked Then
                    sSQL = "UPDATE TJUALC SET RECNUM_BARANG='" & EscapeSql(sRecnuMBARANG) & "' WHERE NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' AND SN='" & EscapeSql(sSN) & "'"
                    Call ExecuteSQL(sSQL)
                Else
                    Try
                        sSQL = "INSERT INTO TJUALC(RECNUM_BARANG,NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,HPP_SN) VALUES (" & vbCrLf
                        ' CInt throws when sRecnuMBARANG is empty or not numeric. The Catch then
                        ' skips this serial's insert and status update and shows the error.
                        sSQL += "'" & CInt(sRecnuMBARANG) & "','" & EscapeSql(txtNoFaktur.Text) & "','" & EscapeSql(sKodeKlp) & "','" & EscapeSql(sKodeMBarang) & "','" & EscapeSql(sSN) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & EscapeSql(sKodeMSATLokasi) & "',0)" & vbCrLf
                        Call ExecuteSQL(sSQL)

                        sSQL = "UPDATE STATUS_SN SET MK='K',INPOS='" & EscapeSql(sKodeMSATLokasi) & "',JFORM='C',NFORM='Penjualan',BUKTI='" & EscapeSql(txtNoFaktur.Text) & "',REF='" & EscapeSql(frmPenjualan2.txtRef.Text) & "',"
                        sSQL += "TGL='" & frmPenjualan2.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',RELASI='" & EscapeSql(frmPenjualan2.txtPelanggan.Text) & "',NRELASI='" & EscapeSql(frmPenjualan2.txtNamaPelanggan.Text) & "',GD='" & EscapeSql(sGD) & "',NGD='" & EscapeSql(GetFieldValue("MGUDANG", "KODE='" & EscapeSql(sGD) & "'", "NAMA", "").ToString) & "',"
                        sSQL += "GD2='',NGD2='',HARGA=" & dStdJual & ",KET='" & EscapeSql(frmPenjualan2.txtKet.Text) & "' WHERE SN='" & EscapeSql(sSN) & "'"
                        Call ExecuteSQL(sSQL)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If

                frmProgress.PB.PerformStep()
                frmProgress.PB.Update()
            Next

            frmProgress.Close()
        End If
    End Sub
    Private Sub TransferGudangClosing()
        Try
            If CheckEdit1.Checked Then
                ExecuteSQL("DELETE FROM TTRANSFERGUDANGB WHERE NO_NOTA='" & EscapeSql(txtNoFaktur.Text) & "' ")
                sSQL = "SELECT RECNUM_BARANG,NO_NOTA AS NO_FAKTUR,KLP,KODE,SN,DOE,INPOS,0 AS HPP_SN,'' AS GD,RECNUM FROM TTRANSFERGUDANGC WHERE NO_NOTA='" & EscapeSql(txtNoFaktur.Text) & "' "
            Else
                sSQL = "SELECT * FROM IMEITEMP WHERE RANDOM_ID='" & RANDOM_ID & "' AND NO_FAKTUR='" & EscapeSql(txtNoFaktur.Text) & "' AND FLAG='1'"
            End If


            Dim DS As New DataSet
            DS = GetDataSet("IMEITEMP", sSQL)
            If DS.Tables("IMEITEMP").Rows.Count > 0 Then
                frmProgress.Show(Me)
                frmProgress.Text = "Simpan IMEI"
                frmProgress.PB.Properties.Minimum = 0
                frmProgress.PB.Properties.Maximum = DS.Tables("IMEITEMP").Rows.Count
                frmProgress.PB.Properties.Step = 1
                frmProgress.PB.Position = 0

                For i As Integer = 0 To DS.Tables("IMEITEMP").Rows.Count - 1
                    Dim sSN As String = DS.Tables("IMEITEMP").Rows(i)("SN").ToString
                    If Not CheckEdit1.Checked Then
                        If bValidFieldValue("TTRANSFERGUDANGC", "NO_NOTA='" & EscapeSql(txtNoFaktur.Text) & "' AND SN='" & EscapeSql(sSN) & "'") Then Continue For
                    End If

                    Dim sKodeKlp As String = DS.Tables("IMEITEMP").Rows(i)("KLP").ToString
                    Dim sKodeMBarang As String = DS.Tables("IMEITEMP").Rows(i)("KODE").ToString
                    ' Every serial goes to the destination warehouse held in ModulGlobal.snGDke.
                    ' Its price comes from the serial's current HARGA in STATUS_SN.
                    Dim sGD As String = ModulGlobal.snGDke
                    Dim dHPP As Double = CType(GetFieldValue("STATUS_SN", "SN='" & EscapeSql(sSN) & "'", "HARGA", ""), Double)
                    Dim sKodeMSATLokasi As String = DS.Tables("IMEITEMP").Rows(i)("INPOS").ToString
                    Dim sNamaMBarang As String = GetFieldValue("MBARANG", "KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "'", "NAMA", "").ToString

                    ' Transfer lines are matched on note, group, code and price, not on warehouse.
                    If Not bValidFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & EscapeSql(txtNoFaktur.Text) & "' AND KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "' AND HARGA=" & dHPP & "") Then
                        Dim INPOS As String = GetINPOS(sKodeKlp & "." & sKodeMBarang)
                        sSQL = "INSERT INTO TTRANSFERGUDANGB(NO_NOTA,KLP,KODE,TRACKING,NAMA,QTY,SATUAN,DISC,NILAI_DISC,HARGA,TOTAL,INPOS)" & vbCrLf
                        sSQL += "VALUES ('" & EscapeSql(txtNoFaktur.Text) & "','" & EscapeSql(sKodeKlp) & "','" & EscapeSql(sKodeMBarang) & "',1,'" & EscapeSql(GetFieldValue("MBARANG", "KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "'", "NAMA", "").ToString) & "'," & vbCrLf
                        sSQL += "1,'" & EscapeSql(GetFieldValue("MBARANG", "KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "'", "SATUAN", "").ToString) & "',0,0," & dHPP & ",0,'" & EscapeSql(INPOS) & "')" & vbCrLf
                        Call ExecuteSQL(sSQL)
                        sRecnuMBARANG = GetFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & EscapeSql(txtNoFaktur.Text) & "' AND KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "' AND INPOS='" & EscapeSql(INPOS) & "'", "RECNUM", "").ToString

                    Else
                        sRecnuMBARANG = GetFieldValue("TTRANSFERGUDANGB", "NO_NOTA='" & EscapeSql(txtNoFaktur.Text) & "' AND KLP='" & EscapeSql(sKodeKlp) & "' AND KODE='" & EscapeSql(sKodeMBarang) & "' AND HARGA=" & dHPP & "", "RECNUM", "").ToString
                    End If

                    If CheckEdit1.Checked Then
                        sSQL = "UPDATE TTRANSFERGUDANGC SET RECNUM_BARANG='" & EscapeSql(sRecnuMBARANG) & "' WHERE NO_NOTA='" & EscapeSql(txtNoFaktur.Text) & "' AND SN='" & EscapeSql(sSN) & "'"
                        Call ExecuteSQL(sSQL)
                    Else
                        Try
                            sSQL = "INSERT INTO TTRANSFERGUDANGC(RECNUM_BARANG,NO_NOTA,KLP,KODE,SN,DOE,INPOS) VALUES (" & vbCrLf
                            sSQL += "'" & CInt(sRecnuMBARANG) & "','" & EscapeSql(txtNoFaktur.Text) & "','" & EscapeSql(sKodeKlp) & "','" & EscapeSql(sKodeMBarang) & "','" & EscapeSql(sSN) & "','" & Now.ToString("yyyy/MM/dd HH:mm:ss") & "','" & EscapeSql(sKodeMSATLokasi) & "')" & vbCrLf
                            Call ExecuteSQL(sSQL)

                            ' BUKTI takes ModulGlobal.snNota, not the note number in txtNoFaktur.
                            sSQL = "UPDATE STATUS_SN SET INPOS='" & EscapeSql(sKodeMSATLokasi) & "',JFORM='3',NFORM='Transfer Gudang',BUKTI='" & EscapeSql(ModulGlobal.snNota) & "',REF='" & EscapeSql(frmTransferAntarGudang.txtRef.Text) & "',"
                            sSQL += "TGL='" & frmTransferAntarGudang.dtTgl.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',"
                            ' The serial's warehouse is moved only when
                            ' TRANSFER_GUDANG_SERAH_TERIMA is 1. Otherwise GD and NGD are left as
                            ' they were.
                            If GetFieldValue("MSYSTEM", "", "TRANSFER_GUDANG_SERAH_TERIMA", "").ToString = 1 Then
                                sSQL += "GD='" & EscapeSql(frmTransferAntarGudang.txtKeGD.Text) & "',NGD='" & EscapeSql(frmTransferAntarGudang.txtNamaKeGD.Text) & "',"
                            End If
                            sSQL += "GD2='',NGD2='',KET='" & EscapeSql(frmTransferAntarGudang.txtKet.Text) & "' WHERE SN='" & EscapeSql(sSN) & "'"
                            Call ExecuteSQL(sSQL)
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If

                    frmProgress.PB.PerformStep()
                    frmProgress.PB.Update()
                Next

                frmProgress.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string, so concatenation always gets a value.
    ''' MySqlHelper.EscapeString escapes quotes and backslashes for use inside single-quoted
    ''' literals.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(value)
    End Function


#End Region

End Class
