' Saves the system parameter form back into the single MSYSTEM settings record. The Simpan handler
' first checks every filled-in warehouse, level, payment-type and customer code against its master
' table, stopping at the first one that fails. It then writes all settings with an INSERT when
' MSYSTEM has no row, or an UPDATE otherwise. Free text travels as numbered @p parameters, while
' list positions, checkbox flags and numeric editor values are joined straight into the SQL text,
' in the same list-position form that RefreshData assigns back to SelectedIndex. After the write
' it refreshes the main window caption, copies the company details to branch 00, stores the
' images, recomputes bAdaToko and returns the form to its locked view state.
Imports System.Data
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Partial Public Class frmParameterSystem
    Inherits XtraForm

    ''' <summary>
    ''' Nothing is written until every check below passes. Each failed check shows a message, moves
    ''' focus to the field at fault and leaves with Exit Sub, so only the first problem in this
    ''' order is reported and the database is untouched.
    ''' </summary>
    Private Sub cmdSimpan_Click(sender As Object, e As EventArgs) Handles cmdSimpan.Click
        Dim dsData As DataSet = New DataSet


        ' The branch code is sent as @p0 into KODE_PERUSAHAAN, so a blank box is replaced with
        ' "00". That is the same code RefreshData always displays and the MCABANG update near the
        ' end targets.
        If txtKodeCabang.Text.Trim = "" Then
            txtKodeCabang.Text = "00"
        End If

        ' A blank warehouse box is allowed and skipped. A non-blank one must exist as KODE in
        ' MGUDANG. The emptiness test uses the trimmed text, but the lookup is given the text as
        ' typed, spaces included.
        If txtGD0.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGD0.Text) Then
                MsgBox("Salah pengisian di Gudang Persediaan Awal.", MsgBoxStyle.Information, "Pesan")
                txtGD0.Focus()
                Exit Sub
            End If
        End If

        If txtGD1.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGD1.Text) Then
                MsgBox("Salah pengisian di Gudang Pembelian.", MsgBoxStyle.Information, "Pesan")
                txtGD1.Focus()
                Exit Sub
            End If
        End If

        If txtGD2.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGD2.Text) Then
                MsgBox("Salah pengisian di Gudang Retur Pembelian.", MsgBoxStyle.Information, "Pesan")
                txtGD2.Focus()
                Exit Sub
            End If
        End If

        If txtGD3.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGD3.Text) Then
                MsgBox("Salah pengisian di Gudang Penjualan.", MsgBoxStyle.Information, "Pesan")
                txtGD3.Focus()
                Exit Sub
            End If
        End If

        If txtGD4.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGD4.Text) Then
                MsgBox("Salah pengisian di Gudang Retur Penjualan.", MsgBoxStyle.Information, "Pesan")
                txtGD4.Focus()
                Exit Sub
            End If
        End If

        If txtGD5.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGD5.Text) Then
                MsgBox("Salah pengisian di Gudang Refund Pembelian.", MsgBoxStyle.Information, "Pesan")
                txtGD5.Focus()
                Exit Sub
            End If
        End If

        If txtGD6.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGD6.Text) Then
                MsgBox("Salah pengisian di Gudang Refund Penjualan.", MsgBoxStyle.Information, "Pesan")
                txtGD6.Focus()
                Exit Sub
            End If
        End If

        If txtGD7.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGD7.Text) Then
                MsgBox("Salah pengisian di Gudang Transfer.", MsgBoxStyle.Information, "Pesan")
                txtGD7.Focus()
                Exit Sub
            End If
        End If

        If txtGD9.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGD9.Text) Then
                MsgBox("Salah pengisian di Gudang Transfer.", MsgBoxStyle.Information, "Pesan")
                txtGD9.Focus()
                Exit Sub
            End If
        End If

        ' The four workflow warehouses follow the same rule as GD0 to GD9: empty skips the check,
        ' and anything else must be a MGUDANG code.
        If txtGDUtama.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGDUtama.Text) Then
                MsgBox("Salah pengisian di Gudang Utama.", MsgBoxStyle.Information, "Pesan")
                txtGDUtama.Focus()
                Exit Sub
            End If
        End If

        If txtGDInternal.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGDInternal.Text) Then
                MsgBox("Salah pengisian di Gudang Internal.", MsgBoxStyle.Information, "Pesan")
                txtGDInternal.Focus()
                Exit Sub
            End If
        End If

        If txtGDExternal.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGDExternal.Text) Then
                MsgBox("Salah pengisian di Gudang External.", MsgBoxStyle.Information, "Pesan")
                txtGDExternal.Focus()
                Exit Sub
            End If
        End If

        If txtGDSelesai.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MGUDANG", "KODE", txtGDSelesai.Text) Then
                MsgBox("Salah pengisian di Gudang Selesai.", MsgBoxStyle.Information, "Pesan")
                txtGDSelesai.Focus()
                Exit Sub
            End If
        End If

        ' The level code is checked against MLEVEL through its LVL column, not KODE as in the
        ' other lookups.
        If txtLevel.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MLEVEL", "LVL", txtLevel.Text) Then
                MsgBox("Salah pengisian di level.", MsgBoxStyle.Information, "Pesan")
                txtLevel.Focus()
                Exit Sub
            End If
        End If

        ' Unlike the warehouse checks, this emptiness test does not trim. A value made only of
        ' spaces is therefore still sent to the MTIPEBAYAR lookup instead of being skipped.
        If txtTipeBayar.Text <> "" Then
            If Not bValidFieldValueParam("MTIPEBAYAR", "KODE", txtTipeBayar.Text) Then
                MsgBox("Salah pengisian di tipe bayar tunai.", MsgBoxStyle.Information, "Pesan")
                txtTipeBayar.Focus()
                Exit Sub
            End If
        End If

        ' This uses the same untrimmed test as the payment type. Both customer fields are looked
        ' up in MPELANGGAN by KODE.
        If txtPelangganUmum.Text <> "" Then
            If Not bValidFieldValueParam("MPELANGGAN", "KODE", txtPelangganUmum.Text) Then
                MsgBox("Salah pengisian di Pelanggan Umum.", MsgBoxStyle.Information, "Pesan")
                txtPelangganUmum.Focus()
                Exit Sub
            End If
        End If

        If txtPelangganSendiri.Text.Trim <> "" Then
            If Not bValidFieldValueParam("MPELANGGAN", "KODE", txtPelangganSendiri.Text) Then
                MsgBox("Salah pengisian di Pelanggan Sendiri.", MsgBoxStyle.Information, "Pesan")
                txtPelangganSendiri.Focus()
                Exit Sub
            End If
        End If


        ' The invoice order limit is saved below as IJUAL, and the highest accepted value is 99.
        ' For example, 99 passes, while 100 shows the message and stops the save.
        If txtBatasFaktur.Value >= 100 Then
            MsgBox("Batas jumlah order faktur maksimal 99x", MsgBoxStyle.Information)
            txtBatasFaktur.Focus()
            Exit Sub
        End If

        ' The HPP position is joined unquoted into the SQL. With nothing selected, SelectedIndex
        ' would be -1 and -1 would be stored, so an empty choice is saved as 0, the first option,
        ' instead.
        If txtHitHPP.SelectedIndex < 0 Then
            txtHitHPP.SelectedIndex = 0
        End If

        ' HPP_BIAYA gets the same fallback, turning a missing selection of -1 into 0.
        If txtHitBiaya.SelectedIndex < 0 Then
            txtHitBiaya.SelectedIndex = 0
        End If

        ' Only the row count of this query matters. It decides between creating the settings
        ' record and overwriting it.
        sSQL = "SELECT NAMA_PERUSAHAAN FROM MSYSTEM"
        dsData = GetDataSet("MSYSTEM", sSQL)

        ' No row exists yet, so the record is created. Column names and values are matched only by
        ' position. Adding a column means placing its value at the same spot in the VALUES list
        ' and, for a text value, renumbering every later @p marker and argument.
        If dsData.Tables("MSYSTEM").Rows.Count < 1 Then
            'tambah
            sSQL = "INSERT INTO MSYSTEM(KODE_PERUSAHAAN,NAMA_PERUSAHAAN,ALAMAT_PERUSAHAAN,ALAMAT_PERUSAHAAN2,TELP_PERUSAHAAN,FAX_PERUSAHAAN,REPORT_HEADER,REPORT_FOOTER,FOOTER,HPP,AUTHORIZED,AUTHORIZED2,AUTHORIZED3,TOKO,GD0,GD1,GD2,GD3,GD4,GD5,GD6,GD7,GD8,GD9,LVL,TIPE_BAYAR,FORM_LOGIN,POS_TEKS_JALAN,FOOTER_POS,KOMISI_SALES,KODE_UMUM,PREFIKS_KODE,EMAIL_PENERIMA,EMAIL_CC,EMAIL_DEFAULT,EMAIL_PENGIRIM,EMAIL_PASSWORD,EMAIL_DOMAIN,EMAIL_PORT,BACKUP_PATH,PROTEK_PRINTJUAL,MUNDUR_TGL,POPUP_LEVEL1,POPUP_LEVEL2,POPUP_LEVEL3,KOTA,TAMPIL_DISCPAJAKLAIN2,IJUAL,HPP_BIAYA,PD_PORTNAME,PD_BAUDRATE,PD_PARITY,PD_DATABITS,PD_STOPBITS,PD_LINE1,PD_LINE2,CD_PORTNAME,AUTOLOCK_HARI,AUTOLOCK_TEMPO," & _
                  "HARGA_BELI,HARGA_TRF_GUDANG,GD_UTAMA,GD_INTERNAL,GD_EXTERNAL,GD_SELESAI,PELANGGAN_SENDIRI,FOOTER_SERVICE,BATAS_LUNAS_FAKTUR,ALAMAT_TRF_GUDANG,BATAS_CETAK_FAKTUR,FOOTER_GANTI,TAMPIL_ICETAK,LEVEL_HARGA_JUAL,LR_HARGA_UNIT,CEK_HPP_SN_JUAL,OTORISASI_REFUND_2X,FOOTER_SERVICE2,DEFAULT_HJUAL,MLOGIN_GD,DUPLIKAT_REFBELI,DUPLIKAT_REFJUAL,HPP_GRID_JUAL,HPP_REFUND_RL,PERSEN_TOTAL_LR,PESAN_OTORISASI_JUAL,TAMPIL_SALES,TRANSFER_GD_EDIT_HARGA,TAMPIL_KE_GD,SHOW_HUTANG_BELI,SHOW_PIUTANG_JUAL,NPWP,TGL_PKP,TIPE_RANDOMCODE,TAMPIL_RANDOMCODE,NOTAJUAL_LOGO,BACKUP_DB,OTORISASI_USER1,OTORISASI_USER2,OTORISASI_USER3,TAMPILAN_PROMPT,DEFAULT_PPN,PPN_BELI,PPN_JUAL,PPN_JUAL2,OTORISASI_JTEMPO_JUAL,TIPE_RUMUS,JF1,JF2,JF3,JF4,JF5,JF6,JF7,JF8,DUPLIKAT_REFTERIMASERVICE,DUPLIKAT_REFGANTISERVICE,KIRIM_RETURSERVICESUPP,TRANSFER_GUDANG_SERAH_TERIMA,HPP_LR,FORM_SN_JUAL,HIDE_TOMBOLLAYAR,TTD1,TTD2,TTD3,TTD4,USER_HAPUS_TG,WATERMARK_JUAL,KOP_BAWAH_LOGISTIK,FOOTER_LOGISTIK1,FOOTER_LOGISTIK2,TGL_JUALDARIBELI,TIPE_INPUT_BARANG_JUAL,HPP_LR_ONGKOSLAIN2,JUAL_LR_ONGKOSLAIN2,CETAK_TEBAL_FAKTURJUAL,SKEMA_DISCPPN_LAIN2,STARTUP,INFO_BARANG_JUAL," & _
                  "SINK_SERVER,SINK_PORT,SINK_USER,SINK_PASSWORD,SINK_DATABASE,SINK_MAP_SUPP,SINK_MAP_CUST,SINK_MAP_BRG,SINK_MAP_GD,SINK_IMEI,LIMIT_TIPEBAYAR,INFO_IMEI_TRANSAKSI,HPP_PENJUALAN,HIDE_SUPP_LEVEL_SALES,FILL_SUPP_PERSEDIAAN_AKHIR)"
            ' Text goes through @p0 to @p69, and everything else is spliced in. Checkboxes become
            ' 1 or 0. The print-protection list becomes 'N' at position 0 and 'Y' at any other
            ' position. TGL_PKP is written as a text date in yyyy/MM/dd HH:mm:ss form.
            sSQL = sSQL & " VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8," & txtHitHPP.SelectedIndex & ",@p9,@p10,@p11," & cboCabang.SelectedIndex & _
                    ",@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p21,@p22,@p23," & cboFormLogin.SelectedIndex & ",@p24,@p25," & txtKomisiSales.Value & "," & _
                    "@p26,@p27,@p28,@p29," _
                & IIf(chkEmailDefault.Checked = True, 1, 0) & ",@p30,@p31,@p32,@p33,@p34,'" & IIf(cboProtekPrinTJUAL.SelectedIndex = 0, "N", "Y") & "'," & cboTglMundur.SelectedIndex & ",@p35,@p36," & _
                    "@p37,@p38," & cboTampilDiscPajakLain2.SelectedIndex & "," & txtBatasFaktur.Value & "," & _
                txtHitBiaya.SelectedIndex & ",'" & cboPD_portname.SelectedIndex & "','" & txtPD_baudrate.Value & "','" & cboPD_parity.SelectedIndex & "','" & txtPD_databits.Value & "','" & cboPD_stopbits.SelectedIndex & "',@p39,@p40,'" & cboCashDrawerPort.SelectedIndex & "'," & txtAutolockHari.Value & "," & txtAutolockTempo.Value & "," & cboHargaBeliAkhir.SelectedIndex & "," & cboHargaTransferGudang.SelectedIndex & _
                     ",@p41,@p42,@p43,@p44,@p45,@p46,'" & txtBatasLunasFaktur.Value & "','" & _
                        cboAlamatTransferGudang.SelectedIndex & "','" & txtBatasCetakFaktur.Value & "',@p47,'" & _
                        cboTampilCetakJual.SelectedIndex & "','" & cboLevelHargaJual.SelectedIndex & "','" & cboLRHargaUnit.SelectedIndex & "','" & _
                        cboOtorisasiSNJual.SelectedIndex & "','" & cboOtorisasiRefund2x.SelectedIndex & "',@p48,'" & _
                        cboDefaultHJual.SelectedIndex & "','" & cboMLogin_GD.SelectedIndex & "','" & cboRefBeliDuplikat.SelectedIndex & "','" & cboRefJualDuplikat.SelectedIndex & "','" & cboHppGridJual.SelectedIndex & "','" & cboHppRefundLR.SelectedIndex & "','" & txtPersenTotalLR.Value & "','" & cboPesanOtorisasiJual.SelectedIndex & "','" & cboTampilSalesman.SelectedIndex & "','" & cboRubahHargaTGD.SelectedIndex & "','" & _
                        cboTampilKeGD.SelectedIndex & "','" & cboShowHutangBeli.SelectedIndex & "','" & cboShowPiutangJual.SelectedIndex & "'," & _
                        "@p49,'" & dtTglPKP.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "','" & _
                        cboRandomCode.SelectedIndex & "','" & cboTampilRandomCode.SelectedIndex & "','" & cboNotaJualLogo.SelectedIndex & "','" & _
                        cboPesanBackupDB.SelectedIndex & "',@p50,@p51,@p52,'" & cboTampilanPrompt.SelectedIndex & "','" & _
                        cboDefaultPPn.SelectedIndex & "','" & txtPPnPembelian.Value & "','" & txtPPnPenjualan.Value & "','" & txtPPnPenjualanRetail.Value & "','" & cboOtorisasiJTempoJual.SelectedIndex & "','" & _
                        cboRandomCode.SelectedIndex & "',@p53,@p54,@p55,@p56,@p57,@p58,@p59,@p60,'" & _
                        cboRefTerimaServiceDuplikat.SelectedIndex & "','" & cboRefGantiServiceDuplikat.SelectedIndex & "','" & cboKirimReturServiceSupp.SelectedIndex & "','" & _
                        cboSerahTerimaGudang.SelectedIndex & "','" & cboHPPLabaRugi.SelectedIndex & "','" & cboFormSNJual.SelectedIndex & "','" & _
                        cboTombolLayar.SelectedIndex & "','" & cboTTD1.SelectedIndex & "','" & cboTTD2.SelectedIndex & "','" & cboTTD3.SelectedIndex & "','" & cboTTD4.SelectedIndex & "',@p61,'" & IIf(cboWatermarkJual.Checked = True, 1, 0) & "'," & _
                        "@p62,@p63,@p64,'" & cboTglServerdariClient.SelectedIndex & "','" & _
                        cboTipeInputBarangJual.SelectedIndex & "','" & cboHPP_LR_OngkosLain2.SelectedIndex & "','" & cboJUAL_LR_OngkosLain2.SelectedIndex & "','" & cboCetakTebalFakturJual.SelectedIndex & "','" & cboSkemaDiscLain2.SelectedIndex & "','" & cboStartup.SelectedIndex & "','" & cboInfoHargaMinimum.SelectedIndex & "',@p65,@p66,@p67,@p68,@p69,'" & _
                        cboSINK_MAP_SUPP.SelectedIndex & "','" & cboSINK_MAP_CUST.SelectedIndex & "','" & cboSINK_MAP_BRG.SelectedIndex & "','" & cboSINK_MAP_GD.SelectedIndex & "','" & cboSINK_IMEI.SelectedIndex & "','" & cboProteksiLimitTipeBayar.SelectedIndex & "','" & cboInfoIMEITransaksi.SelectedIndex & "','" & cboHPPPenjualan.SelectedIndex & "','" & cboHideSuppLevelSales.SelectedIndex & "','" & cboFillSuppPersediaanAkhir.SelectedIndex & "')"
            ' The 70 arguments after the SQL line up one-for-one with @p0 through @p69. For
            ' example, the eighth argument, txtReportF, fills @p7 for REPORT_FOOTER. In this
            ' branch the warehouse and level codes are trimmed, and the backup path is passed
            ' exactly as typed.
            ExecuteSQLParam(sSQL, txtKodeCabang.Text, txtNama.Text, txtAL1.Text, txtAL2.Text, txtTelp.Text, txtFax.Text, txtReportH.Text, txtReportF.Text, txtFakturFooter.Text, cboAuthorized1.Text, cboAuthorized2.Text, cboAuthorized3.Text, txtGD0.Text.Trim, txtGD1.Text.Trim, txtGD2.Text.Trim, txtGD3.Text.Trim, txtGD4.Text.Trim, txtGD5.Text.Trim, txtGD6.Text.Trim, txtGD7.Text.Trim, txtGD8.Text.Trim, txtGD9.Text.Trim, txtLevel.Text.Trim, txtTipeBayar.Text, txtPOSTeksJalan.Text, txtFooterStructPOS.Text, txtPelangganUmum.Text, txtPrefiksKode.Text, txtEmailPenerima.Text, txtEmailCC.Text, txtEmailPengirim.Text, txtEmailPassword.Text, txtEmailDomain.Text, txtEmailPort.Text, txtBackupPath.Text, cboPopUpLevel1.Text, cboPopUpLevel2.Text, cboPopUpLevel3.Text, txtKota.Text, txtPD_line1.Text, txtPD_line2.Text, txtGDUtama.Text, txtGDInternal.Text, txtGDExternal.Text, txtGDSelesai.Text, txtPelangganSendiri.Text, txtFooterService.Text, txtFooterGanti.Text, txtFooterService2.Text, txtNPWP.Text, txtOtorisasiUser1.Text, txtOtorisasiUser2.Text, txtOtorisasiUser3.Text, txtJF1.Text, txtJF2.Text, txtJF3.Text, txtJF4.Text, txtJF5.Text, txtJF6.Text, txtJF7.Text, txtJF8.Text, txtUserHapusTransferGudang.Text, txtKopBawahLogistik.Text, txtFooterLogistik1.Text, txtFooterLogistik2.Text, txtServer.Text, txtPort.Text, txtUserName.Text, txtPassword.Text, txtDatabase.Text)

        Else
            'ubah
            sSQL = "UPDATE MSYSTEM SET "
            ' The @p numbers here must match the INSERT, because both branches pass the same
            ' argument list in the same order. TOKO stores cboCabang's list position, and the
            ' bAdaToko check at the end compares that stored value with "1".
            sSQL = sSQL & "KODE_PERUSAHAAN=@p0,NAMA_PERUSAHAAN=@p1,ALAMAT_PERUSAHAAN=@p2,ALAMAT_PERUSAHAAN2=@p3,TELP_PERUSAHAAN=@p4,FAX_PERUSAHAAN=@p5,REPORT_HEADER=@p6,REPORT_FOOTER=@p7,FOOTER=@p8,HPP=" & txtHitHPP.SelectedIndex & ",AUTHORIZED=@p9,AUTHORIZED2=@p10,AUTHORIZED3=@p11,TOKO=" & cboCabang.SelectedIndex & ","
            ' FORM_LOGIN and KOMISI_SALES are spliced in unquoted, the first as a list position
            ' and the second as the commission editor's value.
            sSQL = sSQL & "GD0=@p12,GD1=@p13,GD2=@p14,GD3=@p15,GD4=@p16,GD5=@p17,GD6=@p18,GD7=@p19,GD8=@p20,GD9=@p21,LVL=@p22,TIPE_BAYAR=@p23,FORM_LOGIN=" & cboFormLogin.SelectedIndex & ",POS_TEKS_JALAN=@p24,FOOTER_POS=@p25,KOMISI_SALES=" & txtKomisiSales.Value & ",KODE_UMUM=@p26,PREFIKS_KODE=@p27, "
            ' EMAIL_DEFAULT is stored as 1 or 0. PROTEK_PRINTJUAL is stored as 'N' for the first
            ' list position and 'Y' for any other. IJUAL takes the invoice limit that was capped
            ' at 99 above.
            sSQL = sSQL & "EMAIL_PENERIMA=@p28,EMAIL_CC=@p29,EMAIL_DEFAULT=" & IIf(chkEmailDefault.Checked = True, 1, 0) & ",EMAIL_PENGIRIM=@p30,EMAIL_PASSWORD=@p31,EMAIL_DOMAIN=@p32,EMAIL_PORT=@p33,BACKUP_PATH=@p34,PROTEK_PRINTJUAL='" & IIf(cboProtekPrinTJUAL.SelectedIndex = 0, "N", "Y") & "',MUNDUR_TGL=" & cboTglMundur.SelectedIndex & ",POPUP_LEVEL1=@p35,POPUP_LEVEL2=@p36,POPUP_LEVEL3=@p37,KOTA=@p38,TAMPIL_DISCPAJAKLAIN2=" & cboTampilDiscPajakLain2.SelectedIndex & ",IJUAL=" & txtBatasFaktur.Value & ",HPP_BIAYA=" & txtHitBiaya.SelectedIndex & ","
            ' The serial port, parity, stop-bit and cash-drawer values are list positions wrapped
            ' in quotes, for example PD_PARITY='2' when the third entry is chosen. RefreshData
            ' assigns them back to SelectedIndex, so the item order in those lists must stay
            ' fixed. Baud rate and data bits are the editor numbers themselves.
            sSQL = sSQL & "PD_PORTNAME='" & cboPD_portname.SelectedIndex & "',PD_BAUDRATE='" & txtPD_baudrate.Value & "',PD_PARITY='" & cboPD_parity.SelectedIndex & "',PD_DATABITS='" & txtPD_databits.Value & "',PD_STOPBITS='" & cboPD_stopbits.SelectedIndex & "',PD_LINE1=@p39,PD_LINE2=@p40,CD_PORTNAME='" & cboCashDrawerPort.SelectedIndex & "',AUTOLOCK_HARI=" & txtAutolockHari.Value & ",AUTOLOCK_TEMPO=" & txtAutolockTempo.Value & ",HARGA_BELI=" & cboHargaBeliAkhir.SelectedIndex & ",HARGA_TRF_GUDANG=" & cboHargaTransferGudang.SelectedIndex & ",GD_UTAMA=@p41,GD_INTERNAL=@p42,GD_EXTERNAL=@p43,GD_SELESAI=@p44,PELANGGAN_SENDIRI=@p45,FOOTER_SERVICE=@p46,BATAS_LUNAS_FAKTUR='" & txtBatasLunasFaktur.Value & "',ALAMAT_TRF_GUDANG='" & cboAlamatTransferGudang.SelectedIndex & "',BATAS_CETAK_FAKTUR='" & txtBatasCetakFaktur.Value & "',FOOTER_GANTI=@p47,TAMPIL_ICETAK='" & cboTampilCetakJual.SelectedIndex & "',LEVEL_HARGA_JUAL='" & cboLevelHargaJual.SelectedIndex & "',LR_HARGA_UNIT='" & cboLRHargaUnit.SelectedIndex & "',CEK_HPP_SN_JUAL='" & cboOtorisasiSNJual.SelectedIndex & "',OTORISASI_REFUND_2X='" & _
                        cboOtorisasiRefund2x.SelectedIndex & "',FOOTER_SERVICE2=@p48,DEFAULT_HJUAL='" & cboDefaultHJual.SelectedIndex & "',MLOGIN_GD='" & cboMLogin_GD.SelectedIndex & "',DUPLIKAT_REFBELI='" & cboRefBeliDuplikat.SelectedIndex & "',DUPLIKAT_REFJUAL='" & cboRefJualDuplikat.SelectedIndex & "',HPP_GRID_JUAL='" & cboHppGridJual.SelectedIndex & "',HPP_REFUND_RL='" & cboHppRefundLR.SelectedIndex & "',PERSEN_TOTAL_LR='" & txtPersenTotalLR.Value & "',PESAN_OTORISASI_JUAL='" & cboPesanOtorisasiJual.SelectedIndex & "',TAMPIL_SALES='" & cboTampilSalesman.SelectedIndex & "',TRANSFER_GD_EDIT_HARGA='" & cboRubahHargaTGD.SelectedIndex & "',TAMPIL_KE_GD='" & cboTampilKeGD.SelectedIndex & "',SHOW_HUTANG_BELI='" & cboShowHutangBeli.SelectedIndex & "',SHOW_PIUTANG_JUAL='" & cboShowPiutangJual.SelectedIndex & "',NPWP=@p49,TGL_PKP='" & dtTglPKP.DateTime.ToString("yyyy/MM/dd HH:mm:ss") & "',TIPE_RANDOMCODE='" & cboRandomCode.SelectedIndex & "',TAMPIL_RANDOMCODE='" & cboTampilRandomCode.SelectedIndex & "',NOTAJUAL_LOGO='" & cboNotaJualLogo.SelectedIndex & "',BACKUP_DB='" & cboPesanBackupDB.SelectedIndex & "',OTORISASI_USER1=@p50,OTORISASI_USER2=@p51,OTORISASI_USER3=@p52,TAMPILAN_PROMPT='" & cboTampilanPrompt.SelectedIndex & "',"
            ' The statement ends with a space and no WHERE clause, so every row in MSYSTEM
            ' receives these values, even though RefreshData reads only the first. WATERMARK_JUAL
            ' is stored as '1' or '0' from the checkbox.
            sSQL = sSQL & "DEFAULT_PPN='" & cboDefaultPPn.SelectedIndex & "',PPN_BELI='" & txtPPnPembelian.Value & "',PPN_JUAL='" & txtPPnPenjualan.Value & "',PPN_JUAL2='" & txtPPnPenjualanRetail.Value & "',OTORISASI_JTEMPO_JUAL='" & cboOtorisasiJTempoJual.SelectedIndex & "',TIPE_RUMUS='" & cboRandomCode.SelectedIndex & "',JF1=@p53,JF2=@p54,JF3=@p55,JF4=@p56,JF5=@p57,JF6=@p58,JF7=@p59,JF8=@p60,DUPLIKAT_REFTERIMASERVICE='" & cboRefTerimaServiceDuplikat.SelectedIndex & "',DUPLIKAT_REFGANTISERVICE='" & cboRefGantiServiceDuplikat.SelectedIndex & "',KIRIM_RETURSERVICESUPP='" & cboKirimReturServiceSupp.SelectedIndex & "',TRANSFER_GUDANG_SERAH_TERIMA='" & cboSerahTerimaGudang.SelectedIndex & "',HPP_LR='" & cboHPPLabaRugi.SelectedIndex & "',FORM_SN_JUAL='" & cboFormSNJual.SelectedIndex & "',HIDE_TOMBOLLAYAR='" & cboTombolLayar.SelectedIndex & "',TTD1='" & cboTTD1.SelectedIndex & "',TTD2='" & cboTTD2.SelectedIndex & "',TTD3='" & cboTTD3.SelectedIndex & "',TTD4='" & cboTTD4.SelectedIndex & "',USER_HAPUS_TG=@p61,WATERMARK_JUAL='" & IIf(cboWatermarkJual.Checked = True, 1, 0) & "',KOP_BAWAH_LOGISTIK=@p62,FOOTER_LOGISTIK1=@p63,FOOTER_LOGISTIK2=@p64,TGL_JUALDARIBELI='" & cboTglServerdariClient.SelectedIndex & "',TIPE_INPUT_BARANG_JUAL='" & cboTipeInputBarangJual.SelectedIndex & "',HPP_LR_ONGKOSLAIN2='" & cboHPP_LR_OngkosLain2.SelectedIndex & "',JUAL_LR_ONGKOSLAIN2='" & cboJUAL_LR_OngkosLain2.SelectedIndex & "',CETAK_TEBAL_FAKTURJUAL='" & cboCetakTebalFakturJual.SelectedIndex & "',SKEMA_DISCPPN_LAIN2='" & cboSkemaDiscLain2.SelectedIndex & "',STARTUP='" & cboStartup.SelectedIndex & "',INFO_BARANG_JUAL='" & cboInfoHargaMinimum.SelectedIndex & "',SINK_SERVER=@p65,SINK_PORT=@p66,SINK_USER=@p67,SINK_PASSWORD=@p68,SINK_DATABASE=@p69,SINK_MAP_SUPP='" & cboSINK_MAP_SUPP.SelectedIndex & "',SINK_MAP_CUST='" & cboSINK_MAP_CUST.SelectedIndex & "',SINK_MAP_BRG='" & cboSINK_MAP_BRG.SelectedIndex & "',SINK_MAP_GD='" & cboSINK_MAP_GD.SelectedIndex & "',SINK_IMEI='" & cboSINK_IMEI.SelectedIndex & "',LIMIT_TIPEBAYAR='" & cboProteksiLimitTipeBayar.SelectedIndex & "',INFO_IMEI_TRANSAKSI='" & cboInfoIMEITransaksi.SelectedIndex & "',HPP_PENJUALAN='" & cboHPPPenjualan.SelectedIndex & "',HIDE_SUPP_LEVEL_SALES='" & cboHideSuppLevelSales.SelectedIndex & "',FILL_SUPP_PERSEDIAAN_AKHIR='" & cboFillSuppPersediaanAkhir.SelectedIndex & "' "
            ' This uses the same argument order as the insert, with two differences. The warehouse
            ' and level codes are not trimmed, and backslashes in the backup path become
            ' semicolons. For example, C:\Backup\Data is stored as C:;Backup;Data, which
            ' RefreshData turns back into backslashes.
            ExecuteSQLParam(sSQL, txtKodeCabang.Text, txtNama.Text, txtAL1.Text, txtAL2.Text, txtTelp.Text, txtFax.Text, txtReportH.Text, txtReportF.Text, txtFakturFooter.Text, cboAuthorized1.Text, cboAuthorized2.Text, cboAuthorized3.Text, txtGD0.Text, txtGD1.Text, txtGD2.Text, txtGD3.Text, txtGD4.Text, txtGD5.Text, txtGD6.Text, txtGD7.Text, txtGD8.Text, txtGD9.Text, txtLevel.Text, txtTipeBayar.Text, txtPOSTeksJalan.Text, txtFooterStructPOS.Text, txtPelangganUmum.Text, txtPrefiksKode.Text, txtEmailPenerima.Text, txtEmailCC.Text, txtEmailPengirim.Text, txtEmailPassword.Text, txtEmailDomain.Text, txtEmailPort.Text, txtBackupPath.Text.Replace("\", ";"), cboPopUpLevel1.Text, cboPopUpLevel2.Text, cboPopUpLevel3.Text, txtKota.Text, txtPD_line1.Text, txtPD_line2.Text, txtGDUtama.Text, txtGDInternal.Text, txtGDExternal.Text, txtGDSelesai.Text, txtPelangganSendiri.Text, txtFooterService.Text, txtFooterGanti.Text, txtFooterService2.Text, txtNPWP.Text, txtOtorisasiUser1.Text, txtOtorisasiUser2.Text, txtOtorisasiUser3.Text, txtJF1.Text, txtJF2.Text, txtJF3.Text, txtJF4.Text, txtJF5.Text, txtJF6.Text, txtJF7.Text, txtJF8.Text, txtUserHapusTransferGudang.Text, txtKopBawahLogistik.Text, txtFooterLogistik1.Text, txtFooterLogistik2.Text, txtServer.Text, txtPort.Text, txtUserName.Text, txtPassword.Text, txtDatabase.Text)
        End If
        ' The main window's company caption is read back from MSYSTEM rather than copied from
        ' txtNama, so it shows the value that was stored.
        frmUtama.lblCompany.Caption = GetFieldValue("MSYSTEM", "", "NAMA_PERUSAHAAN", "").ToString

        ' The company name, both address lines and the phone number are copied to the MCABANG row
        ' whose KODE is '00', the branch code this form always shows. Only that row is touched.
        ExecuteSQLParam("UPDATE MCABANG SET NAMA=@p0,AL1=@p1,AL2=@p2,TELP=@p3 WHERE KODE='00'", txtNama.Text, txtAL1.Text, txtAL2.Text, txtTelp.Text)

        ' The logo, watermark and logistics images, and the logo files built from them, are
        ' handled by these helpers only after the settings row has been written.
        UpdateGambar()
        UpdateGambar3()
        UpdateGambar4()
        CreateLogo()
        CreateLogoLogistik()

        ' bAdaToko ends up True only when the stored TOKO value reads "1", meaning cboCabang was
        ' at position 1, and sToko also equals sTokoPusat. TOKO at 0 or any other position, or a
        ' different sToko, gives False.
        If GetFieldValue("MSYSTEM", "", "TOKO", "").ToString = "1" Then
            If sToko = sTokoPusat Then
                bAdaToko = True
            Else
                bAdaToko = False
            End If
        Else
            bAdaToko = False
        End If

        ' The form returns to view mode. The settings tabs and the backstage view are disabled,
        ' Ubah is enabled to start another edit, and Simpan stays disabled until then.
        DETab.Enabled = False
        cmdUbah.Enabled = True
        cmdSimpan.Enabled = False
        BackstageViewControl1.Enabled = False

    End Sub


End Class
