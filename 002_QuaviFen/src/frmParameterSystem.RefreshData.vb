' Loads the single MSYSTEM settings row into the parameter-system form's editors so the user sees
' the current company, printing, tax, warehouse, device, email and sync settings. RefreshData runs
' one SELECT through GetDataSet, reads only the first returned row, and copies each column into a
' text box, combo index, spin value, check box or date editor. Three images come from separate
' GetImageFromDB calls, and each falls back to a built-in picture when nothing is stored. Any
' exception stops the fill partway and is shown in a message box.
Imports System.Data
Imports BELREVEX.CELLULAR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the form from the first MSYSTEM row; controls whose assignment is not reached keep
    ''' whatever they showed before, so calling it again re-reads the database over the current
    ''' edits.
    ''' </summary>
    Private Sub RefreshData()
        Try
            Dim strSQL As String = ""

            ' Each fragment ends with vbCrLf, so adjacent column lists and the FROM clause stay
            ' separated even where a fragment has no trailing comma or space, as after GD_PUSAT.
            strSQL = "SELECT NAMA_PERUSAHAAN,ALAMAT_PERUSAHAAN,ALAMAT_PERUSAHAAN2,KOTA,TELP_PERUSAHAAN,FAX_PERUSAHAAN," & vbCrLf
            strSQL += "FOOTER,FOOTER_GANTI,FOOTER_SERVICE,FOOTER_SERVICE2,HPP,HPP_BIAYA,AUTHORIZED,AUTHORIZED2,AUTHORIZED3," & vbCrLf
            strSQL += "GD0,GD1,GD2,GD3,GD4,GD5,GD6,GD7,GD8,GD9,GD_UTAMA,GD_INTERNAL,GD_EXTERNAL,GD_SELESAI,TIPE_BAYAR,FOOTER_POS," & vbCrLf
            strSQL += "KODE_UMUM,PELANGGAN_SENDIRI,EMAIL_PENERIMA,EMAIL_CC,EMAIL_DEFAULT,EMAIL_PENGIRIM,EMAIL_PASSWORD," & vbCrLf
            strSQL += "EMAIL_DOMAIN,EMAIL_PORT,BACKUP_PATH,MUNDUR_TGL,TAMPIL_DISCPAJAKLAIN2,PD_PORTNAME,PD_BAUDRATE,PD_PARITY," & vbCrLf
            strSQL += "PD_DATABITS,PD_STOPBITS,PD_LINE1,PD_LINE2,CD_PORTNAME,AUTOLOCK_HARI,AUTOLOCK_TEMPO,HARGA_BELI,HARGA_TRF_GUDANG," & vbCrLf
            strSQL += "BATAS_LUNAS_FAKTUR,ALAMAT_TRF_GUDANG,BATAS_CETAK_FAKTUR,TAMPIL_ICETAK,LEVEL_HARGA_JUAL,LR_HARGA_UNIT," & vbCrLf
            strSQL += "CEK_HPP_SN_JUAL,OTORISASI_REFUND_2X,DEFAULT_HJUAL,MLOGIN_GD,DUPLIKAT_REFBELI,DUPLIKAT_REFJUAL,HPP_GRID_JUAL," & vbCrLf
            strSQL += "HPP_REFUND_RL,PERSEN_TOTAL_LR,PESAN_OTORISASI_JUAL,TAMPIL_SALES,TRANSFER_GD_EDIT_HARGA,TAMPIL_KE_GD," & vbCrLf
            strSQL += "SHOW_HUTANG_BELI,SHOW_PIUTANG_JUAL,NPWP,TGL_PKP," & vbCrLf
            ' IFNULL supplies a fallback for these columns, so a NULL in the table still converts
            ' to an index or text below; for example, a NULL NOTAJUAL_LOGO arrives as 1 and
            ' selects the second logo option.
            strSQL += "IFNULL(TAMPIL_RANDOMCODE,0) AS TAMPIL_RANDOMCODE,IFNULL(TIPE_RANDOMCODE,0) AS TIPE_RANDOMCODE," & vbCrLf
            strSQL += "IFNULL(NOTAJUAL_LOGO,1) AS NOTAJUAL_LOGO,IFNULL(BACKUP_DB,0) AS BACKUP_DB," & vbCrLf
            strSQL += "IFNULL(OTORISASI_USER1,'') AS OTORISASI_USER1,IFNULL(OTORISASI_USER2,'') AS OTORISASI_USER2," & vbCrLf
            strSQL += "IFNULL(OTORISASI_USER3,'') AS OTORISASI_USER3,IFNULL(TAMPILAN_PROMPT,1) AS TAMPILAN_PROMPT," & vbCrLf
            ' Columns from here on have no IFNULL, so a NULL in any one assigned straight to
            ' SelectedIndex, Value, Checked or DateTime cannot be converted and jumps to the
            ' Catch.
            strSQL += "DEFAULT_PPN,PPN_BELI,PPN_JUAL,PPN_JUAL2,OTORISASI_JTEMPO_JUAL,TIPE_RUMUS,JF1,JF2,JF3,JF4,JF5,JF6,JF7,JF8," & vbCrLf
            strSQL += "DUPLIKAT_REFTERIMASERVICE,DUPLIKAT_REFGANTISERVICE,KIRIM_RETURSERVICESUPP,TRANSFER_GUDANG_SERAH_TERIMA," & vbCrLf
            strSQL += "HPP_LR,FORM_SN_JUAL,HIDE_TOMBOLLAYAR,TTD1,TTD2,TTD3,TTD4,USER_HAPUS_TG,WATERMARK_JUAL,WATERMARK_JUAL_IMAGE," & vbCrLf
            strSQL += "LOGO_LOGISTIK,KOP_BAWAH_LOGISTIK,FOOTER_LOGISTIK1,FOOTER_LOGISTIK2,TGL_JUALDARIBELI,TIPE_INPUT_BARANG_JUAL," & vbCrLf
            strSQL += "HPP_LR_ONGKOSLAIN2,JUAL_LR_ONGKOSLAIN2,CETAK_TEBAL_FAKTURJUAL,SKEMA_DISCPPN_LAIN2,STARTUP,INFO_BARANG_JUAL," & vbCrLf
            ' The SINK_ columns hold the server, port, user, password and database for sync, plus
            ' the mapping options shown further down.
            strSQL += "SINK_SERVER,SINK_PORT,SINK_USER,SINK_PASSWORD,SINK_DATABASE,SINK_MAP_SUPP,SINK_MAP_CUST,SINK_MAP_BRG,SINK_MAP_GD," & vbCrLf
            strSQL += "SINK_IMEI,LIMIT_TIPEBAYAR,INFO_IMEI_TRANSAKSI,HPP_PENJUALAN,HIDE_SUPP_LEVEL_SALES,FILL_SUPP_PERSEDIAAN_AKHIR,GD_PUSAT" & vbCrLf
            strSQL += "FROM MSYSTEM" & vbCrLf

            Dim ds As New DataSet
            ' The table inside the returned DataSet is named MSYSTEM, matching the name used in
            ' every lookup below.
            ds = GetDataSet("MSYSTEM", strSQL)
            ' Only row 0 is read; with no rows, nothing on the form changes and no message
            ' appears.
            If ds.Tables("MSYSTEM").Rows.Count() > 0 Then
                ' The branch code is always shown as "00"; no column supplies it.
                txtKodeCabang.Text = "00"

                ' ToString turns a DBNull into an empty string, so these text fields tolerate NULL
                ' columns.
                txtNama.Text = ds.Tables("MSYSTEM").Rows(0).Item("NAMA_PERUSAHAAN").ToString()
                txtAL1.Text = ds.Tables("MSYSTEM").Rows(0).Item("ALAMAT_PERUSAHAAN").ToString()
                txtAL2.Text = ds.Tables("MSYSTEM").Rows(0).Item("ALAMAT_PERUSAHAAN2").ToString()
                txtKota.Text = ds.Tables("MSYSTEM").Rows(0).Item("KOTA").ToString()
                txtTelp.Text = ds.Tables("MSYSTEM").Rows(0).Item("TELP_PERUSAHAAN").ToString()
                txtFax.Text = ds.Tables("MSYSTEM").Rows(0).Item("FAX_PERUSAHAAN").ToString()
                ' If no stored logo image comes back, the default picture held in PictureEdit6 is
                ' shown instead.
                PictureEdit7.Image = GetImageFromDB("MSYSTEM", "", "GAMBAR_LOGO")
                If PictureEdit7.Image Is Nothing Then PictureEdit7.Image = PictureEdit6.Image
                txtFakturFooter.Text = ds.Tables("MSYSTEM").Rows(0).Item("FOOTER").ToString()
                txtFooterGanti.Text = ds.Tables("MSYSTEM").Rows(0).Item("FOOTER_GANTI").ToString()
                txtFooterService.Text = ds.Tables("MSYSTEM").Rows(0).Item("FOOTER_SERVICE").ToString()
                txtFooterService2.Text = ds.Tables("MSYSTEM").Rows(0).Item("FOOTER_SERVICE2").ToString()
                ' The stored integer is used directly as the position in the combo's item list, so
                ' the database numbering must follow the item order set up in the designer.
                txtHitHPP.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HPP")
                txtHitBiaya.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HPP_BIAYA")
                cboAuthorized1.Text = ds.Tables("MSYSTEM").Rows(0).Item("AUTHORIZED").ToString()
                cboAuthorized2.Text = ds.Tables("MSYSTEM").Rows(0).Item("AUTHORIZED2").ToString()
                cboAuthorized3.Text = ds.Tables("MSYSTEM").Rows(0).Item("AUTHORIZED3").ToString()
                txtGD0.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD0").ToString()
                txtGD1.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD1").ToString()
                txtGD2.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD2").ToString()
                txtGD3.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD3").ToString()
                txtGD4.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD4").ToString()
                txtGD5.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD5").ToString()
                txtGD6.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD6").ToString()
                txtGD7.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD7").ToString()
                txtGD8.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD8").ToString()
                txtGD9.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD9").ToString()
                txtGDUtama.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD_UTAMA").ToString()
                txtGDInternal.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD_INTERNAL").ToString()
                txtGDExternal.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD_EXTERNAL").ToString()
                txtGDSelesai.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD_SELESAI").ToString()
                txtTipeBayar.Text = ds.Tables("MSYSTEM").Rows(0).Item("TIPE_BAYAR").ToString()
                txtFooterStructPOS.Text = ds.Tables("MSYSTEM").Rows(0).Item("FOOTER_POS").ToString()
                txtPelangganUmum.Text = ds.Tables("MSYSTEM").Rows(0).Item("KODE_UMUM").ToString()
                txtPelangganSendiri.Text = ds.Tables("MSYSTEM").Rows(0).Item("PELANGGAN_SENDIRI").ToString()
                txtEmailPenerima.Text = ds.Tables("MSYSTEM").Rows(0).Item("EMAIL_PENERIMA").ToString()
                txtEmailCC.Text = ds.Tables("MSYSTEM").Rows(0).Item("EMAIL_CC").ToString()
                ' An Object assigned to a Boolean goes through the Visual Basic conversion, so a
                ' stored 0 unchecks the box and any other number checks it.
                chkEmailDefault.Checked = ds.Tables("MSYSTEM").Rows(0).Item("EMAIL_DEFAULT")
                txtEmailPengirim.Text = ds.Tables("MSYSTEM").Rows(0).Item("EMAIL_PENGIRIM").ToString()
                txtEmailPassword.Text = ds.Tables("MSYSTEM").Rows(0).Item("EMAIL_PASSWORD").ToString()
                txtEmailDomain.Text = ds.Tables("MSYSTEM").Rows(0).Item("EMAIL_DOMAIN").ToString()
                txtEmailPort.Text = ds.Tables("MSYSTEM").Rows(0).Item("EMAIL_PORT").ToString()
                ' The path is stored with ';' in place of '\' and turned back here; for example, a
                ' stored D:;Backup;Data shows as D:\Backup\Data.
                txtBackupPath.Text = ds.Tables("MSYSTEM").Rows(0).Item("BACKUP_PATH").ToString().Replace(";", "\")
                ' Like the other SelectedIndex lines, this picks an item by its stored position,
                ' so a value of 2 selects the third item.
                cboTglMundur.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("MUNDUR_TGL")
                cboTampilDiscPajakLain2.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TAMPIL_DISCPAJAKLAIN2")
                ' The printer-display port, parity and stop bits are stored as item positions,
                ' while baud rate and data bits are numeric values for spin editors.
                cboPD_portname.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("PD_PORTNAME")
                txtPD_baudrate.Value = ds.Tables("MSYSTEM").Rows(0).Item("PD_BAUDRATE")
                cboPD_parity.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("PD_PARITY")
                txtPD_databits.Value = ds.Tables("MSYSTEM").Rows(0).Item("PD_DATABITS")
                cboPD_stopbits.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("PD_STOPBITS")
                txtPD_line1.Text = ds.Tables("MSYSTEM").Rows(0).Item("PD_LINE1").ToString()
                txtPD_line2.Text = ds.Tables("MSYSTEM").Rows(0).Item("PD_LINE2").ToString()
                ' The cash drawer port is also stored as a position in its combo list rather than
                ' as a port name.
                cboCashDrawerPort.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("CD_PORTNAME")
                ' Spin editors take the stored numbers unchanged, with no checks on range in this
                ' method.
                txtAutolockHari.Value = ds.Tables("MSYSTEM").Rows(0).Item("AUTOLOCK_HARI")
                txtAutolockTempo.Value = ds.Tables("MSYSTEM").Rows(0).Item("AUTOLOCK_TEMPO")
                cboHargaBeliAkhir.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HARGA_BELI")
                cboHargaTransferGudang.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HARGA_TRF_GUDANG")
                txtBatasLunasFaktur.Value = ds.Tables("MSYSTEM").Rows(0).Item("BATAS_LUNAS_FAKTUR")
                cboAlamatTransferGudang.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("ALAMAT_TRF_GUDANG")
                txtBatasCetakFaktur.Value = ds.Tables("MSYSTEM").Rows(0).Item("BATAS_CETAK_FAKTUR")
                cboTampilCetakJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TAMPIL_ICETAK")
                cboLRHargaUnit.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("LR_HARGA_UNIT")
                cboOtorisasiSNJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("CEK_HPP_SN_JUAL")
                cboOtorisasiRefund2x.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("OTORISASI_REFUND_2X")
                cboDefaultHJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("DEFAULT_HJUAL")
                cboMLogin_GD.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("MLOGIN_GD")
                cboRefBeliDuplikat.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("DUPLIKAT_REFBELI")
                cboRefJualDuplikat.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("DUPLIKAT_REFJUAL")
                cboHppGridJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HPP_GRID_JUAL")
                cboHppRefundLR.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HPP_REFUND_RL")
                txtPersenTotalLR.Value = ds.Tables("MSYSTEM").Rows(0).Item("PERSEN_TOTAL_LR")
                cboPesanOtorisasiJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("PESAN_OTORISASI_JUAL")
                cboTampilSalesman.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TAMPIL_SALES")
                cboRubahHargaTGD.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TRANSFER_GD_EDIT_HARGA")
                cboTampilKeGD.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TAMPIL_KE_GD")
                cboShowHutangBeli.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("SHOW_HUTANG_BELI")
                cboShowPiutangJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("SHOW_PIUTANG_JUAL")
                ' The input type is loaded before the price level because the check below depends
                ' on it.
                cboTipeInputBarangJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TIPE_INPUT_BARANG_JUAL")
                cboLevelHargaJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("LEVEL_HARGA_JUAL")
                ' Input type 0 overrides the stored price level; for example,
                ' TIPE_INPUT_BARANG_JUAL = 0 with LEVEL_HARGA_JUAL = 3 leaves the combo on index 1
                ' and read-only, while any other input type keeps index 3 and editable.
                If cboTipeInputBarangJual.SelectedIndex = 0 Then
                    cboLevelHargaJual.Properties.ReadOnly = True
                    cboLevelHargaJual.SelectedIndex = 1
                Else
                    ' The read-only state is reset explicitly so a later refresh with a different
                    ' input type unlocks the combo again.
                    cboLevelHargaJual.Properties.ReadOnly = False
                End If
                txtNPWP.Text = ds.Tables("MSYSTEM").Rows(0).Item("NPWP").ToString()
                ' TGL_PKP has no IFNULL, so a NULL date cannot convert to DateTime and ends the
                ' refresh here through the Catch.
                dtTglPKP.DateTime = ds.Tables("MSYSTEM").Rows(0).Item("TGL_PKP")
                ' These four columns were wrapped in IFNULL in the query, so NULLs arrive as 0 or
                ' 1 rather than failing.
                cboTampilRandomCode.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TAMPIL_RANDOMCODE")
                cboRandomCode.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TIPE_RANDOMCODE")
                cboNotaJualLogo.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("NOTAJUAL_LOGO")
                cboPesanBackupDB.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("BACKUP_DB")
                ' The authorisation user columns fall back to empty strings in the query, so these
                ' boxes show blank when unset.
                txtOtorisasiUser1.Text = ds.Tables("MSYSTEM").Rows(0).Item("OTORISASI_USER1").ToString()
                txtOtorisasiUser2.Text = ds.Tables("MSYSTEM").Rows(0).Item("OTORISASI_USER2").ToString()
                txtOtorisasiUser3.Text = ds.Tables("MSYSTEM").Rows(0).Item("OTORISASI_USER3").ToString()
                ' A NULL TAMPILAN_PROMPT arrives as 1 from the query and selects the second prompt
                ' style.
                cboTampilanPrompt.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TAMPILAN_PROMPT")
                ' The three tax rates go to numeric spin editors, while the default tax choice is
                ' an item position.
                cboDefaultPPn.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("DEFAULT_PPN")
                txtPPnPembelian.Value = ds.Tables("MSYSTEM").Rows(0).Item("PPN_BELI")
                txtPPnPenjualan.Value = ds.Tables("MSYSTEM").Rows(0).Item("PPN_JUAL")
                txtPPnPenjualanRetail.Value = ds.Tables("MSYSTEM").Rows(0).Item("PPN_JUAL2")
                cboOtorisasiJTempoJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("OTORISASI_JTEMPO_JUAL")
                cboRandomCode.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TIPE_RUMUS")
                ' ToString without parentheses is the same call as ToString(); NULL JF columns
                ' show as empty text.
                txtJF1.Text = ds.Tables("MSYSTEM").Rows(0).Item("JF1").ToString
                txtJF2.Text = ds.Tables("MSYSTEM").Rows(0).Item("JF2").ToString
                txtJF3.Text = ds.Tables("MSYSTEM").Rows(0).Item("JF3").ToString
                txtJF4.Text = ds.Tables("MSYSTEM").Rows(0).Item("JF4").ToString
                txtJF5.Text = ds.Tables("MSYSTEM").Rows(0).Item("JF5").ToString
                txtJF6.Text = ds.Tables("MSYSTEM").Rows(0).Item("JF6").ToString
                txtJF7.Text = ds.Tables("MSYSTEM").Rows(0).Item("JF7").ToString
                txtJF8.Text = ds.Tables("MSYSTEM").Rows(0).Item("JF8").ToString
                ' The duplicate-reference and service options below follow the same
                ' position-in-list rule as the earlier combos.
                cboRefTerimaServiceDuplikat.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("DUPLIKAT_REFTERIMASERVICE")
                cboRefGantiServiceDuplikat.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("DUPLIKAT_REFGANTISERVICE")
                cboKirimReturServiceSupp.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("KIRIM_RETURSERVICESUPP")
                cboSerahTerimaGudang.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TRANSFER_GUDANG_SERAH_TERIMA")
                cboHPPLabaRugi.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HPP_LR")
                cboFormSNJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("FORM_SN_JUAL")
                cboTombolLayar.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HIDE_TOMBOLLAYAR")
                cboTglServerdariClient.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TGL_JUALDARIBELI")
                ' The four signature options each select an item by stored position.
                cboTTD1.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TTD1")
                cboTTD2.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TTD2")
                cboTTD3.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TTD3")
                cboTTD4.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("TTD4")
                cboCetakTebalFakturJual.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("CETAK_TEBAL_FAKTURJUAL")
                txtUserHapusTransferGudang.Text = ds.Tables("MSYSTEM").Rows(0).Item("USER_HAPUS_TG").ToString()
                ' The watermark flag becomes a Boolean the same way as the email default, 0 for
                ' off and any other number for on.
                cboWatermarkJual.Checked = ds.Tables("MSYSTEM").Rows(0).Item("WATERMARK_JUAL")
                ' When no watermark image is stored, the default picture from PictureEdit8 is
                ' shown.
                picWatermarkJual.Image = GetImageFromDB("MSYSTEM", "", "WATERMARK_JUAL_IMAGE")
                If picWatermarkJual.Image Is Nothing Then picWatermarkJual.Image = PictureEdit8.Image
                ' When no logistics logo is stored, the default picture from PictureEdit9 is
                ' shown.
                PictureEdit10.Image = GetImageFromDB("MSYSTEM", "", "LOGO_LOGISTIK")
                If PictureEdit10.Image Is Nothing Then PictureEdit10.Image = PictureEdit9.Image
                txtKopBawahLogistik.Text = ds.Tables("MSYSTEM").Rows(0).Item("KOP_BAWAH_LOGISTIK").ToString()
                txtFooterLogistik1.Text = ds.Tables("MSYSTEM").Rows(0).Item("FOOTER_LOGISTIK1").ToString()
                txtFooterLogistik2.Text = ds.Tables("MSYSTEM").Rows(0).Item("FOOTER_LOGISTIK2").ToString()
                ' The other-cost profit options, the discount and tax scheme, the startup choice
                ' and the sales item info are all item positions.
                cboHPP_LR_OngkosLain2.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HPP_LR_ONGKOSLAIN2")
                cboJUAL_LR_OngkosLain2.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("JUAL_LR_ONGKOSLAIN2")
                cboSkemaDiscLain2.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("SKEMA_DISCPPN_LAIN2")
                cboStartup.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("STARTUP")
                cboInfoHargaMinimum.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("INFO_BARANG_JUAL")

                ' The sync connection fields are plain text, so NULL columns leave the boxes empty
                ' rather than failing.
                txtServer.Text = ds.Tables("MSYSTEM").Rows(0).Item("SINK_SERVER").ToString()
                txtPort.Text = ds.Tables("MSYSTEM").Rows(0).Item("SINK_PORT").ToString()
                txtUserName.Text = ds.Tables("MSYSTEM").Rows(0).Item("SINK_USER").ToString()
                txtPassword.Text = ds.Tables("MSYSTEM").Rows(0).Item("SINK_PASSWORD").ToString()
                txtDatabase.Text = ds.Tables("MSYSTEM").Rows(0).Item("SINK_DATABASE").ToString()
                ' The four mapping choices and the IMEI sync option are item positions in their
                ' combos.
                cboSINK_MAP_SUPP.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("SINK_MAP_SUPP")
                cboSINK_MAP_CUST.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("SINK_MAP_CUST")
                cboSINK_MAP_BRG.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("SINK_MAP_BRG")
                cboSINK_MAP_GD.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("SINK_MAP_GD")
                cboSINK_IMEI.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("SINK_IMEI")

                ' These five options were the last ones added to the query and follow the same
                ' position-in-list rule.
                cboProteksiLimitTipeBayar.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("LIMIT_TIPEBAYAR")
                cboInfoIMEITransaksi.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("INFO_IMEI_TRANSAKSI")
                cboHPPPenjualan.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HPP_PENJUALAN")
                cboHideSuppLevelSales.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("HIDE_SUPP_LEVEL_SALES")
                cboFillSuppPersediaanAkhir.SelectedIndex = ds.Tables("MSYSTEM").Rows(0).Item("FILL_SUPP_PERSEDIAAN_AKHIR")

                ' GD_PUSAT is the last column in the SELECT list and is read as plain text.
                txtGD_Pusat.Text = ds.Tables("MSYSTEM").Rows(0).Item("GD_PUSAT").ToString()
            End If
        Catch ex As Exception
            ' The exception text is the only feedback; controls filled before the failing line
            ' keep their new values and the rest keep their old ones.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
