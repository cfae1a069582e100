Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        CType(Me.cboLevelHargaJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTipeInputBarangJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRefTerimaServiceDuplikat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRefGantiServiceDuplikat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDefaultHJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRefBeliDuplikat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRefJualDuplikat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTampilCetakJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHppGridJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PanelControl8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl8.SuspendLayout()
        CType(Me.cboFillSuppPersediaanAkhir.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHideSuppLevelSales.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAutolockHari.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboShowPiutangJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHargaBeliAkhir.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboShowHutangBeli.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHargaTransferGudang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRubahHargaTGD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboAlamatTransferGudang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTampilSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.PanelControl9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl9.SuspendLayout()
        CType(Me.cboInfoIMEITransaksi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl24.SuspendLayout()
        CType(Me.cboHPPPenjualan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSkemaDiscLain2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHPP_LR_OngkosLain2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboJUAL_LR_OngkosLain2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTombolLayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboFormSNJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPPnPenjualanRetail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHppRefundLR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPPnPenjualan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPPnPembelian.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboDefaultPPn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTampilanPrompt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPesanBackupDB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboNotaJualLogo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPersenTotalLR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.PanelControl12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl12.SuspendLayout()
        CType(Me.cboCetakTebalFakturJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl20.SuspendLayout()
        CType(Me.PictureEdit8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboWatermarkJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWatermarkJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl19, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl19.SuspendLayout()
        CType(Me.cboTTD4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTTD3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTTD2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTTD1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.PanelControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl11.SuspendLayout()
        CType(Me.cboTglServerdariClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserHapusTransferGudang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSerahTerimaGudang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboCaraBukaOtorisasi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOtorisasiHapusSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboKirimReturServiceSupp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOtorisasiJTempoJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTampilRandomCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOtorisasiRefund2x.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBatasFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBatasLunasFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPesanOtorisasiJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBatasCetakFaktur.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboOtorisasiSNJual.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.cboProteksiLimitTipeBayar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl12.SuspendLayout()
        CType(Me.txtHitBiaya.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHitHPP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl11.SuspendLayout()
        CType(Me.cboStartup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTampilKeGD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboMLogin_GD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboLRHargaUnit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAutolockTempo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl10.SuspendLayout()
        CType(Me.txtPelangganSendiri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelangganSendiri.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageViewClientControl3.SuspendLayout()
        Me.BackstageViewClientControl7.SuspendLayout()
        CType(Me.GroupControl23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl23.SuspendLayout()
        CType(Me.txtKopBawahLogistik.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl22.SuspendLayout()
        CType(Me.PictureEdit9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl21, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl21.SuspendLayout()
        CType(Me.txtFooterLogistik2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFooterLogistik1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageViewClientControl5.SuspendLayout()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.txtRumusRandomCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRandomCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageViewClientControl4.SuspendLayout()
        CType(Me.GroupControl18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl18.SuspendLayout()
        CType(Me.txtJF8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJF7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJF6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJF5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJF4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJF3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJF2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtJF1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackstageViewClientControl8.SuspendLayout()
        CType(Me.GroupControl26, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl26.SuspendLayout()
        CType(Me.cboSINK_MAP_GD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSINK_IMEI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSINK_MAP_BRG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSINK_MAP_CUST.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSINK_MAP_SUPP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl25.SuspendLayout()
        CType(Me.txtServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDatabase.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl15.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtPD_line1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPD_line2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPD_stopbits.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPD_databits.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPD_parity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPD_baudrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPD_portname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl14.SuspendLayout()
        CType(Me.cboCashDrawerPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl13.SuspendLayout()
        CType(Me.txtFooterPOS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.txtNamaGD_Pusat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD_Pusat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DETab
        '
        Me.DETab.Enabled = False
        Me.DETab.Location = New System.Drawing.Point(618, 15)
        Me.DETab.Name = "DETab"
        Me.DETab.SelectedTabPage = Me.XtraTabPage1
        Me.DETab.Size = New System.Drawing.Size(859, 523)
        Me.DETab.TabIndex = 3
        Me.DETab.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage5, Me.XtraTabPage8, Me.XtraTabPage2, Me.XtraTabPage6, Me.XtraTabPage3, Me.XtraTabPage4, Me.XtraTabPage7})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.PanelControl1)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(853, 495)
        Me.XtraTabPage1.Text = "Perusahaan"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupControl6)
        Me.PanelControl1.Location = New System.Drawing.Point(3, 18)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(948, 137)
        Me.PanelControl1.TabIndex = 31
        '
        'GroupControl6
        '
        Me.GroupControl6.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl6.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupControl6.AppearanceCaption.Options.UseFont = True
        Me.GroupControl6.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl6.Controls.Add(Me.rgHPP)
        Me.GroupControl6.Controls.Add(Me.LabelControl32)
        Me.GroupControl6.Controls.Add(Me.LabelControl31)
        Me.GroupControl6.Controls.Add(Me.cboCabang)
        Me.GroupControl6.Location = New System.Drawing.Point(5, 0)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(421, 127)
        Me.GroupControl6.TabIndex = 32
        '
        'rgHPP
        '
        Me.rgHPP.Location = New System.Drawing.Point(155, 84)
        Me.rgHPP.Name = "rgHPP"
        Me.rgHPP.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rgHPP.Properties.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rgHPP.Properties.Appearance.Options.UseFont = True
        Me.rgHPP.Properties.Appearance.Options.UseForeColor = True
        Me.rgHPP.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "FIFO"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "AVERAGE")})
        Me.rgHPP.Size = New System.Drawing.Size(245, 29)
        Me.rgHPP.TabIndex = 0
        Me.rgHPP.Visible = False
        '
        'LabelControl32
        '
        Me.LabelControl32.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl32.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl32.Appearance.Options.UseFont = True
        Me.LabelControl32.Appearance.Options.UseForeColor = True
        Me.LabelControl32.Appearance.Options.UseTextOptions = True
        Me.LabelControl32.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl32.Location = New System.Drawing.Point(8, 40)
        Me.LabelControl32.Name = "LabelControl32"
        Me.LabelControl32.Size = New System.Drawing.Size(124, 18)
        Me.LabelControl32.TabIndex = 28
        Me.LabelControl32.Text = "Setting Toko         :"
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl31.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl31.Appearance.Options.UseFont = True
        Me.LabelControl31.Appearance.Options.UseForeColor = True
        Me.LabelControl31.Appearance.Options.UseTextOptions = True
        Me.LabelControl31.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl31.Location = New System.Drawing.Point(8, 91)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(121, 18)
        Me.LabelControl31.TabIndex = 26
        Me.LabelControl31.Text = "Perhitungan HPP :"
        Me.LabelControl31.Visible = False
        '
        'cboCabang
        '
        Me.cboCabang.Location = New System.Drawing.Point(246, 36)
        Me.cboCabang.Name = "cboCabang"
        Me.cboCabang.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCabang.Properties.Appearance.Options.UseFont = True
        Me.cboCabang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCabang.Properties.Items.AddRange(New Object() {"1. Single Toko", "2. Multi Toko"})
        Me.cboCabang.Properties.MaxLength = 20
        Me.cboCabang.Size = New System.Drawing.Size(154, 24)
        Me.cboCabang.TabIndex = 27
        Me.cboCabang.TabStop = False
        '
        'XtraTabPage5
        '
        Me.XtraTabPage5.Controls.Add(Me.txtKomisiSales)
        Me.XtraTabPage5.Controls.Add(Me.LabelControl53)
        Me.XtraTabPage5.Controls.Add(Me.LabelControl52)
        Me.XtraTabPage5.Controls.Add(Me.GroupControl7)
        Me.XtraTabPage5.Controls.Add(Me.GroupControl4)
        Me.XtraTabPage5.Controls.Add(Me.PanelControl3)
        Me.XtraTabPage5.Name = "XtraTabPage5"
        Me.XtraTabPage5.Size = New System.Drawing.Size(853, 495)
        Me.XtraTabPage5.Text = "Default"
        '
        'txtKomisiSales
        '
        Me.txtKomisiSales.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtKomisiSales.Location = New System.Drawing.Point(181, 340)
        Me.txtKomisiSales.Name = "txtKomisiSales"
        Me.txtKomisiSales.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKomisiSales.Properties.Appearance.Options.UseFont = True
        Me.txtKomisiSales.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKomisiSales.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtKomisiSales.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtKomisiSales.Properties.MaxLength = 5
        Me.txtKomisiSales.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtKomisiSales.Properties.NullText = "0"
        Me.txtKomisiSales.Size = New System.Drawing.Size(51, 24)
        Me.txtKomisiSales.TabIndex = 71
        Me.txtKomisiSales.TabStop = False
        Me.txtKomisiSales.Visible = False
        '
        'LabelControl53
        '
        Me.LabelControl53.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl53.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl53.Appearance.Options.UseFont = True
        Me.LabelControl53.Appearance.Options.UseForeColor = True
        Me.LabelControl53.Location = New System.Drawing.Point(773, 344)
        Me.LabelControl53.Name = "LabelControl53"
        Me.LabelControl53.Size = New System.Drawing.Size(13, 18)
        Me.LabelControl53.TabIndex = 70
        Me.LabelControl53.Text = "%"
        Me.LabelControl53.Visible = False
        '
        'LabelControl52
        '
        Me.LabelControl52.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl52.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl52.Appearance.Options.UseFont = True
        Me.LabelControl52.Appearance.Options.UseForeColor = True
        Me.LabelControl52.Location = New System.Drawing.Point(16, 343)
        Me.LabelControl52.Name = "LabelControl52"
        Me.LabelControl52.Size = New System.Drawing.Size(95, 18)
        Me.LabelControl52.TabIndex = 68
        Me.LabelControl52.Text = "Komisi Sales :"
        Me.LabelControl52.Visible = False
        '
        'GroupControl7
        '
        Me.GroupControl7.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl7.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupControl7.AppearanceCaption.Options.UseFont = True
        Me.GroupControl7.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl7.Controls.Add(Me.txtPOSTeksJalan)
        Me.GroupControl7.Location = New System.Drawing.Point(14, 173)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(422, 136)
        Me.GroupControl7.TabIndex = 65
        Me.GroupControl7.Text = "POS Teks Berjalan :"
        Me.GroupControl7.Visible = False
        '
        'txtPOSTeksJalan
        '
        Me.txtPOSTeksJalan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPOSTeksJalan.Location = New System.Drawing.Point(2, 25)
        Me.txtPOSTeksJalan.Name = "txtPOSTeksJalan"
        Me.txtPOSTeksJalan.Properties.Appearance.Options.UseTextOptions = True
        Me.txtPOSTeksJalan.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtPOSTeksJalan.Size = New System.Drawing.Size(418, 109)
        Me.txtPOSTeksJalan.TabIndex = 0
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl4.Controls.Add(Me.txtNamaGD8)
        Me.GroupControl4.Controls.Add(Me.txtGD8)
        Me.GroupControl4.Controls.Add(Me.LabelControl41)
        Me.GroupControl4.Controls.Add(Me.LabelControl40)
        Me.GroupControl4.Controls.Add(Me.txtLevel)
        Me.GroupControl4.Location = New System.Drawing.Point(14, 11)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(422, 96)
        Me.GroupControl4.TabIndex = 56
        Me.GroupControl4.Text = "Default Gudang Untuk Level :"
        Me.GroupControl4.Visible = False
        '
        'txtNamaGD8
        '
        Me.txtNamaGD8.Location = New System.Drawing.Point(143, 61)
        Me.txtNamaGD8.Name = "txtNamaGD8"
        Me.txtNamaGD8.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD8.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD8.Properties.MaxLength = 20
        Me.txtNamaGD8.Properties.ReadOnly = True
        Me.txtNamaGD8.Size = New System.Drawing.Size(221, 24)
        Me.txtNamaGD8.TabIndex = 58
        '
        'txtGD8
        '
        Me.txtGD8.Location = New System.Drawing.Point(86, 61)
        Me.txtGD8.Name = "txtGD8"
        Me.txtGD8.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD8.Properties.Appearance.Options.UseFont = True
        Me.txtGD8.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD8.Properties.MaxLength = 20
        Me.txtGD8.Size = New System.Drawing.Size(51, 24)
        Me.txtGD8.TabIndex = 57
        Me.txtGD8.TabStop = False
        '
        'LabelControl41
        '
        Me.LabelControl41.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl41.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl41.Appearance.Options.UseFont = True
        Me.LabelControl41.Appearance.Options.UseForeColor = True
        Me.LabelControl41.Appearance.Options.UseTextOptions = True
        Me.LabelControl41.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl41.Location = New System.Drawing.Point(14, 64)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(60, 18)
        Me.LabelControl41.TabIndex = 56
        Me.LabelControl41.Text = "Gudang :"
        '
        'LabelControl40
        '
        Me.LabelControl40.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl40.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl40.Appearance.Options.UseFont = True
        Me.LabelControl40.Appearance.Options.UseForeColor = True
        Me.LabelControl40.Appearance.Options.UseTextOptions = True
        Me.LabelControl40.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl40.Location = New System.Drawing.Point(14, 36)
        Me.LabelControl40.Name = "LabelControl40"
        Me.LabelControl40.Size = New System.Drawing.Size(42, 18)
        Me.LabelControl40.TabIndex = 54
        Me.LabelControl40.Text = "Level :"
        '
        'txtLevel
        '
        Me.txtLevel.Location = New System.Drawing.Point(86, 33)
        Me.txtLevel.Name = "txtLevel"
        Me.txtLevel.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLevel.Properties.Appearance.Options.UseFont = True
        Me.txtLevel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtLevel.Properties.MaxLength = 20
        Me.txtLevel.Size = New System.Drawing.Size(173, 24)
        Me.txtLevel.TabIndex = 55
        Me.txtLevel.TabStop = False
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.cboFormLogin)
        Me.PanelControl3.Controls.Add(Me.LabelControl47)
        Me.PanelControl3.Location = New System.Drawing.Point(14, 113)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(422, 54)
        Me.PanelControl3.TabIndex = 64
        '
        'cboFormLogin
        '
        Me.cboFormLogin.EditValue = "Standard"
        Me.cboFormLogin.Location = New System.Drawing.Point(151, 16)
        Me.cboFormLogin.Name = "cboFormLogin"
        Me.cboFormLogin.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFormLogin.Properties.Appearance.Options.UseFont = True
        Me.cboFormLogin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFormLogin.Properties.Items.AddRange(New Object() {"Standard", "Flash"})
        Me.cboFormLogin.Properties.MaxLength = 20
        Me.cboFormLogin.Size = New System.Drawing.Size(165, 24)
        Me.cboFormLogin.TabIndex = 62
        Me.cboFormLogin.TabStop = False
        '
        'LabelControl47
        '
        Me.LabelControl47.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl47.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl47.Appearance.Options.UseFont = True
        Me.LabelControl47.Appearance.Options.UseForeColor = True
        Me.LabelControl47.Appearance.Options.UseTextOptions = True
        Me.LabelControl47.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl47.Location = New System.Drawing.Point(14, 19)
        Me.LabelControl47.Name = "LabelControl47"
        Me.LabelControl47.Size = New System.Drawing.Size(120, 18)
        Me.LabelControl47.TabIndex = 63
        Me.LabelControl47.Text = "Form Login Style :"
        '
        'XtraTabPage8
        '
        Me.XtraTabPage8.Controls.Add(Me.GroupControl9)
        Me.XtraTabPage8.Controls.Add(Me.cboProtekPrinTJUAL)
        Me.XtraTabPage8.Controls.Add(Me.LabelControl62)
        Me.XtraTabPage8.Name = "XtraTabPage8"
        Me.XtraTabPage8.PageVisible = False
        Me.XtraTabPage8.Size = New System.Drawing.Size(853, 495)
        Me.XtraTabPage8.Text = "Default2"
        '
        'GroupControl9
        '
        Me.GroupControl9.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl9.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupControl9.AppearanceCaption.Options.UseFont = True
        Me.GroupControl9.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl9.Controls.Add(Me.LabelControl64)
        Me.GroupControl9.Controls.Add(Me.LabelControl65)
        Me.GroupControl9.Controls.Add(Me.cboPopUpLevel1)
        Me.GroupControl9.Controls.Add(Me.LabelControl66)
        Me.GroupControl9.Controls.Add(Me.cboPopUpLevel2)
        Me.GroupControl9.Controls.Add(Me.cboPopUpLevel3)
        Me.GroupControl9.Location = New System.Drawing.Point(231, 171)
        Me.GroupControl9.Name = "GroupControl9"
        Me.GroupControl9.Size = New System.Drawing.Size(344, 127)
        Me.GroupControl9.TabIndex = 66
        Me.GroupControl9.Text = "POPUP LEVEL"
        '
        'LabelControl64
        '
        Me.LabelControl64.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl64.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl64.Appearance.Options.UseFont = True
        Me.LabelControl64.Appearance.Options.UseForeColor = True
        Me.LabelControl64.Appearance.Options.UseTextOptions = True
        Me.LabelControl64.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl64.Location = New System.Drawing.Point(12, 95)
        Me.LabelControl64.Name = "LabelControl64"
        Me.LabelControl64.Size = New System.Drawing.Size(15, 18)
        Me.LabelControl64.TabIndex = 32
        Me.LabelControl64.Text = "3."
        '
        'LabelControl65
        '
        Me.LabelControl65.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl65.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl65.Appearance.Options.UseFont = True
        Me.LabelControl65.Appearance.Options.UseForeColor = True
        Me.LabelControl65.Appearance.Options.UseTextOptions = True
        Me.LabelControl65.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl65.Location = New System.Drawing.Point(11, 67)
        Me.LabelControl65.Name = "LabelControl65"
        Me.LabelControl65.Size = New System.Drawing.Size(15, 18)
        Me.LabelControl65.TabIndex = 31
        Me.LabelControl65.Text = "2."
        '
        'cboPopUpLevel1
        '
        Me.cboPopUpLevel1.Location = New System.Drawing.Point(32, 36)
        Me.cboPopUpLevel1.Name = "cboPopUpLevel1"
        Me.cboPopUpLevel1.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPopUpLevel1.Properties.Appearance.Options.UseFont = True
        Me.cboPopUpLevel1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPopUpLevel1.Properties.MaxLength = 20
        Me.cboPopUpLevel1.Size = New System.Drawing.Size(296, 24)
        Me.cboPopUpLevel1.TabIndex = 24
        Me.cboPopUpLevel1.TabStop = False
        '
        'LabelControl66
        '
        Me.LabelControl66.Appearance.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl66.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl66.Appearance.Options.UseFont = True
        Me.LabelControl66.Appearance.Options.UseForeColor = True
        Me.LabelControl66.Appearance.Options.UseTextOptions = True
        Me.LabelControl66.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl66.Location = New System.Drawing.Point(11, 36)
        Me.LabelControl66.Name = "LabelControl66"
        Me.LabelControl66.Size = New System.Drawing.Size(15, 18)
        Me.LabelControl66.TabIndex = 25
        Me.LabelControl66.Text = "1."
        '
        'cboPopUpLevel2
        '
        Me.cboPopUpLevel2.Location = New System.Drawing.Point(32, 64)
        Me.cboPopUpLevel2.Name = "cboPopUpLevel2"
        Me.cboPopUpLevel2.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPopUpLevel2.Properties.Appearance.Options.UseFont = True
        Me.cboPopUpLevel2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPopUpLevel2.Properties.MaxLength = 20
        Me.cboPopUpLevel2.Size = New System.Drawing.Size(296, 24)
        Me.cboPopUpLevel2.TabIndex = 29
        Me.cboPopUpLevel2.TabStop = False
        '
        'cboPopUpLevel3
        '
        Me.cboPopUpLevel3.Location = New System.Drawing.Point(32, 92)
        Me.cboPopUpLevel3.Name = "cboPopUpLevel3"
        Me.cboPopUpLevel3.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPopUpLevel3.Properties.Appearance.Options.UseFont = True
        Me.cboPopUpLevel3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPopUpLevel3.Properties.MaxLength = 20
        Me.cboPopUpLevel3.Size = New System.Drawing.Size(296, 24)
        Me.cboPopUpLevel3.TabIndex = 30
        Me.cboPopUpLevel3.TabStop = False
        '
        'cboProtekPrinTJUAL
        '
        Me.cboProtekPrinTJUAL.EditValue = "Tidak"
        Me.cboProtekPrinTJUAL.Location = New System.Drawing.Point(209, 21)
        Me.cboProtekPrinTJUAL.Name = "cboProtekPrinTJUAL"
        Me.cboProtekPrinTJUAL.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProtekPrinTJUAL.Properties.Appearance.Options.UseFont = True
        Me.cboProtekPrinTJUAL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboProtekPrinTJUAL.Properties.Items.AddRange(New Object() {"Tidak", "Ya"})
        Me.cboProtekPrinTJUAL.Properties.MaxLength = 20
        Me.cboProtekPrinTJUAL.Size = New System.Drawing.Size(165, 24)
        Me.cboProtekPrinTJUAL.TabIndex = 63
        Me.cboProtekPrinTJUAL.TabStop = False
        '
        'LabelControl62
        '
        Me.LabelControl62.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl62.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl62.Appearance.Options.UseFont = True
        Me.LabelControl62.Appearance.Options.UseForeColor = True
        Me.LabelControl62.Appearance.Options.UseTextOptions = True
        Me.LabelControl62.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl62.Location = New System.Drawing.Point(30, 24)
        Me.LabelControl62.Name = "LabelControl62"
        Me.LabelControl62.Size = New System.Drawing.Size(154, 18)
        Me.LabelControl62.TabIndex = 56
        Me.LabelControl62.Text = "Protek Print Penjualan :"
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GroupControl2)
        Me.XtraTabPage2.Controls.Add(Me.GroupControl1)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.PageVisible = False
        Me.XtraTabPage2.Size = New System.Drawing.Size(853, 495)
        Me.XtraTabPage2.Text = "Auto Number"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl2.Controls.Add(Me.txtP17)
        Me.GroupControl2.Controls.Add(Me.LabelControl45)
        Me.GroupControl2.Controls.Add(Me.txtNo17)
        Me.GroupControl2.Controls.Add(Me.txtP16)
        Me.GroupControl2.Controls.Add(Me.LabelControl44)
        Me.GroupControl2.Controls.Add(Me.txtNo16)
        Me.GroupControl2.Controls.Add(Me.txtP13)
        Me.GroupControl2.Controls.Add(Me.LabelControl24)
        Me.GroupControl2.Controls.Add(Me.txtNo13)
        Me.GroupControl2.Controls.Add(Me.LabelControl16)
        Me.GroupControl2.Controls.Add(Me.txtP12)
        Me.GroupControl2.Controls.Add(Me.txtNo7)
        Me.GroupControl2.Controls.Add(Me.LabelControl17)
        Me.GroupControl2.Controls.Add(Me.txtP7)
        Me.GroupControl2.Controls.Add(Me.txtNo12)
        Me.GroupControl2.Controls.Add(Me.LabelControl18)
        Me.GroupControl2.Controls.Add(Me.txtP11)
        Me.GroupControl2.Controls.Add(Me.LabelControl19)
        Me.GroupControl2.Controls.Add(Me.LabelControl20)
        Me.GroupControl2.Controls.Add(Me.txtNo8)
        Me.GroupControl2.Controls.Add(Me.txtNo11)
        Me.GroupControl2.Controls.Add(Me.LabelControl21)
        Me.GroupControl2.Controls.Add(Me.txtP10)
        Me.GroupControl2.Controls.Add(Me.txtP8)
        Me.GroupControl2.Controls.Add(Me.LabelControl22)
        Me.GroupControl2.Controls.Add(Me.txtNo9)
        Me.GroupControl2.Controls.Add(Me.txtNo10)
        Me.GroupControl2.Controls.Add(Me.LabelControl23)
        Me.GroupControl2.Controls.Add(Me.txtP9)
        Me.GroupControl2.Location = New System.Drawing.Point(428, 18)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(405, 382)
        Me.GroupControl2.TabIndex = 32
        Me.GroupControl2.Text = "KEUANGAN DAN AKUNTING :"
        '
        'txtP17
        '
        Me.txtP17.Enabled = False
        Me.txtP17.Location = New System.Drawing.Point(205, 288)
        Me.txtP17.Name = "txtP17"
        Me.txtP17.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP17.Properties.Appearance.Options.UseFont = True
        Me.txtP17.Properties.MaxLength = 20
        Me.txtP17.Properties.ReadOnly = True
        Me.txtP17.Size = New System.Drawing.Size(79, 24)
        Me.txtP17.TabIndex = 37
        '
        'LabelControl45
        '
        Me.LabelControl45.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl45.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl45.Appearance.Options.UseFont = True
        Me.LabelControl45.Appearance.Options.UseForeColor = True
        Me.LabelControl45.Appearance.Options.UseTextOptions = True
        Me.LabelControl45.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl45.Location = New System.Drawing.Point(27, 295)
        Me.LabelControl45.Name = "LabelControl45"
        Me.LabelControl45.Size = New System.Drawing.Size(80, 18)
        Me.LabelControl45.TabIndex = 38
        Me.LabelControl45.Text = "Kas Keluar :"
        '
        'txtNo17
        '
        Me.txtNo17.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo17.Location = New System.Drawing.Point(287, 288)
        Me.txtNo17.Name = "txtNo17"
        Me.txtNo17.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo17.Properties.Appearance.Options.UseFont = True
        Me.txtNo17.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo17.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo17.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo17.Properties.MaxLength = 5
        Me.txtNo17.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo17.Properties.NullText = "0"
        Me.txtNo17.Size = New System.Drawing.Size(79, 24)
        Me.txtNo17.TabIndex = 39
        Me.txtNo17.TabStop = False
        '
        'txtP16
        '
        Me.txtP16.Enabled = False
        Me.txtP16.Location = New System.Drawing.Point(205, 260)
        Me.txtP16.Name = "txtP16"
        Me.txtP16.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP16.Properties.Appearance.Options.UseFont = True
        Me.txtP16.Properties.MaxLength = 20
        Me.txtP16.Properties.ReadOnly = True
        Me.txtP16.Size = New System.Drawing.Size(79, 24)
        Me.txtP16.TabIndex = 34
        '
        'LabelControl44
        '
        Me.LabelControl44.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl44.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl44.Appearance.Options.UseFont = True
        Me.LabelControl44.Appearance.Options.UseForeColor = True
        Me.LabelControl44.Appearance.Options.UseTextOptions = True
        Me.LabelControl44.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl44.Location = New System.Drawing.Point(27, 267)
        Me.LabelControl44.Name = "LabelControl44"
        Me.LabelControl44.Size = New System.Drawing.Size(83, 18)
        Me.LabelControl44.TabIndex = 35
        Me.LabelControl44.Text = "Kas Masuk :"
        '
        'txtNo16
        '
        Me.txtNo16.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo16.Location = New System.Drawing.Point(287, 260)
        Me.txtNo16.Name = "txtNo16"
        Me.txtNo16.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
