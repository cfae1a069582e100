Imports BELREVEX.My.Resources
Imports System.Drawing.Drawing2D

Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraPrinting
Imports System.ComponentModel
Partial Public Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()

        '
        'LabelControl161
        '
        Me.LabelControl161.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl161.TabIndex = 180
        Me.LabelControl161.Text = ":"
        '
        'LabelControl70
        '
        Me.LabelControl70.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl70.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl70.Appearance.Options.UseFont = True
        Me.LabelControl70.Appearance.Options.UseForeColor = True
        Me.LabelControl70.Location = New System.Drawing.Point(286, 97)
        Me.LabelControl70.Name = "LabelControl70"
        Me.LabelControl70.Size = New System.Drawing.Size(6, 13)
        Me.LabelControl70.TabIndex = 176
        Me.LabelControl70.Text = "x"
        '
        'txtBatasFaktur
        '
        Me.txtBatasFaktur.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBatasFaktur.Location = New System.Drawing.Point(230, 95)
        Me.txtBatasFaktur.Name = "txtBatasFaktur"
        Me.txtBatasFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBatasFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtBatasFaktur.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtBatasFaktur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBatasFaktur.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtBatasFaktur.Properties.MaxLength = 20
        Me.txtBatasFaktur.Properties.NullText = "0"
        Me.txtBatasFaktur.Size = New System.Drawing.Size(51, 20)
        Me.txtBatasFaktur.TabIndex = 174
        '
        'LabelControl68
        '
        Me.LabelControl68.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl68.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl68.Appearance.Options.UseFont = True
        Me.LabelControl68.Appearance.Options.UseForeColor = True
        Me.LabelControl68.Location = New System.Drawing.Point(11, 97)
        Me.LabelControl68.Name = "LabelControl68"
        Me.LabelControl68.Size = New System.Drawing.Size(142, 13)
        Me.LabelControl68.TabIndex = 175
        Me.LabelControl68.Text = "Batas Order Faktur Penjualan"
        '
        'LabelControl114
        '
        Me.LabelControl114.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl114.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl114.Appearance.Options.UseFont = True
        Me.LabelControl114.Appearance.Options.UseForeColor = True
        Me.LabelControl114.Location = New System.Drawing.Point(220, 97)
        Me.LabelControl114.Name = "LabelControl114"
        Me.LabelControl114.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl114.TabIndex = 177
        Me.LabelControl114.Text = ":"
        '
        'LabelControl201
        '
        Me.LabelControl201.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl201.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl201.Appearance.Options.UseFont = True
        Me.LabelControl201.Appearance.Options.UseForeColor = True
        Me.LabelControl201.Appearance.Options.UseTextOptions = True
        Me.LabelControl201.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl201.Location = New System.Drawing.Point(408, 32)
        Me.LabelControl201.Name = "LabelControl201"
        Me.LabelControl201.Size = New System.Drawing.Size(519, 13)
        Me.LabelControl201.TabIndex = 173
        Me.LabelControl201.Text = "* pesan pada saat ada penjualan di bawah harga modal, Nilai Harga Modal (HPP) nya" & _
    " ditampilkan atau tidak."
        '
        'txtBatasLunasFaktur
        '
        Me.txtBatasLunasFaktur.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBatasLunasFaktur.Location = New System.Drawing.Point(230, 51)
        Me.txtBatasLunasFaktur.Name = "txtBatasLunasFaktur"
        Me.txtBatasLunasFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBatasLunasFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtBatasLunasFaktur.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtBatasLunasFaktur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBatasLunasFaktur.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtBatasLunasFaktur.Properties.MaxLength = 20
        Me.txtBatasLunasFaktur.Properties.NullText = "0"
        Me.txtBatasLunasFaktur.Size = New System.Drawing.Size(51, 20)
        Me.txtBatasLunasFaktur.TabIndex = 162
        '
        'LabelControl179
        '
        Me.LabelControl179.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl179.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl179.Appearance.Options.UseFont = True
        Me.LabelControl179.Appearance.Options.UseForeColor = True
        Me.LabelControl179.Location = New System.Drawing.Point(220, 31)
        Me.LabelControl179.Name = "LabelControl179"
        Me.LabelControl179.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl179.TabIndex = 172
        Me.LabelControl179.Text = ":"
        '
        'LabelControl141
        '
        Me.LabelControl141.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl141.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl141.Appearance.Options.UseFont = True
        Me.LabelControl141.Appearance.Options.UseForeColor = True
        Me.LabelControl141.Location = New System.Drawing.Point(11, 53)
        Me.LabelControl141.Name = "LabelControl141"
        Me.LabelControl141.Size = New System.Drawing.Size(158, 13)
        Me.LabelControl141.TabIndex = 163
        Me.LabelControl141.Text = "Batas Otorisasi Pelunasan Faktur"
        '
        'cboPesanOtorisasiJual
        '
        Me.cboPesanOtorisasiJual.EditValue = "2. Jangan Tampilkan harga HPP"
        Me.cboPesanOtorisasiJual.Location = New System.Drawing.Point(230, 29)
        Me.cboPesanOtorisasiJual.Name = "cboPesanOtorisasiJual"
        Me.cboPesanOtorisasiJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPesanOtorisasiJual.Properties.Appearance.Options.UseFont = True
        Me.cboPesanOtorisasiJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPesanOtorisasiJual.Properties.Items.AddRange(New Object() {"1. Tampilkan harga HPP", "2. Jangan Tampilkan harga HPP"})
        Me.cboPesanOtorisasiJual.Properties.MaxLength = 20
        Me.cboPesanOtorisasiJual.Size = New System.Drawing.Size(174, 20)
        Me.cboPesanOtorisasiJual.TabIndex = 171
        Me.cboPesanOtorisasiJual.TabStop = False
        '
        'LabelControl140
        '
        Me.LabelControl140.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl140.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl140.Appearance.Options.UseFont = True
        Me.LabelControl140.Appearance.Options.UseForeColor = True
        Me.LabelControl140.Location = New System.Drawing.Point(286, 53)
        Me.LabelControl140.Name = "LabelControl140"
        Me.LabelControl140.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl140.TabIndex = 164
        Me.LabelControl140.Text = "hari"
        '
        'LabelControl180
        '
        Me.LabelControl180.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl180.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl180.Appearance.Options.UseFont = True
        Me.LabelControl180.Appearance.Options.UseForeColor = True
        Me.LabelControl180.Appearance.Options.UseTextOptions = True
        Me.LabelControl180.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl180.Location = New System.Drawing.Point(11, 31)
        Me.LabelControl180.Name = "LabelControl180"
        Me.LabelControl180.Size = New System.Drawing.Size(129, 13)
        Me.LabelControl180.TabIndex = 170
        Me.LabelControl180.Text = "Pesan di Otorisasi HPP Jual"
        '
        'LabelControl139
        '
        Me.LabelControl139.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl139.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl139.Appearance.Options.UseFont = True
        Me.LabelControl139.Appearance.Options.UseForeColor = True
        Me.LabelControl139.Location = New System.Drawing.Point(220, 53)
        Me.LabelControl139.Name = "LabelControl139"
        Me.LabelControl139.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl139.TabIndex = 165
        Me.LabelControl139.Text = ":"
        '
        'LabelControl144
        '
        Me.LabelControl144.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl144.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl144.Appearance.Options.UseFont = True
        Me.LabelControl144.Appearance.Options.UseForeColor = True
        Me.LabelControl144.Location = New System.Drawing.Point(220, 75)
        Me.LabelControl144.Name = "LabelControl144"
        Me.LabelControl144.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl144.TabIndex = 169
        Me.LabelControl144.Text = ":"
        '
        'LabelControl146
        '
        Me.LabelControl146.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl146.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl146.Appearance.Options.UseFont = True
        Me.LabelControl146.Appearance.Options.UseForeColor = True
        Me.LabelControl146.Location = New System.Drawing.Point(11, 76)
        Me.LabelControl146.Name = "LabelControl146"
        Me.LabelControl146.Size = New System.Drawing.Size(137, 13)
        Me.LabelControl146.TabIndex = 167
        Me.LabelControl146.Text = "Batas Otorisasi Cetak Faktur"
        '
        'LabelControl145
        '
        Me.LabelControl145.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl145.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl145.Appearance.Options.UseFont = True
        Me.LabelControl145.Appearance.Options.UseForeColor = True
        Me.LabelControl145.Location = New System.Drawing.Point(286, 75)
        Me.LabelControl145.Name = "LabelControl145"
        Me.LabelControl145.Size = New System.Drawing.Size(6, 13)
        Me.LabelControl145.TabIndex = 168
        Me.LabelControl145.Text = "x"
        '
        'txtBatasCetakFaktur
        '
        Me.txtBatasCetakFaktur.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBatasCetakFaktur.Location = New System.Drawing.Point(230, 73)
        Me.txtBatasCetakFaktur.Name = "txtBatasCetakFaktur"
        Me.txtBatasCetakFaktur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBatasCetakFaktur.Properties.Appearance.Options.UseFont = True
        Me.txtBatasCetakFaktur.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtBatasCetakFaktur.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtBatasCetakFaktur.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtBatasCetakFaktur.Properties.MaxLength = 20
        Me.txtBatasCetakFaktur.Properties.NullText = "0"
        Me.txtBatasCetakFaktur.Size = New System.Drawing.Size(51, 20)
        Me.txtBatasCetakFaktur.TabIndex = 166
        '
        'LabelControl159
        '
        Me.LabelControl159.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl159.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl159.Appearance.Options.UseFont = True
        Me.LabelControl159.Appearance.Options.UseForeColor = True
        Me.LabelControl159.Location = New System.Drawing.Point(220, 9)
        Me.LabelControl159.Name = "LabelControl159"
        Me.LabelControl159.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl159.TabIndex = 131
        Me.LabelControl159.Text = ":"
        '
        'LabelControl160
        '
        Me.LabelControl160.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl160.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl160.Appearance.Options.UseFont = True
        Me.LabelControl160.Appearance.Options.UseForeColor = True
        Me.LabelControl160.Appearance.Options.UseTextOptions = True
        Me.LabelControl160.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl160.Location = New System.Drawing.Point(11, 9)
        Me.LabelControl160.Name = "LabelControl160"
        Me.LabelControl160.Size = New System.Drawing.Size(125, 13)
        Me.LabelControl160.TabIndex = 129
        Me.LabelControl160.Text = "Proteksi Jual dibawah HPP"
        '
        'cboOtorisasiSNJual
        '
        Me.cboOtorisasiSNJual.EditValue = "1. Ya : Dengan Otorisasi"
        Me.cboOtorisasiSNJual.Location = New System.Drawing.Point(230, 7)
        Me.cboOtorisasiSNJual.Name = "cboOtorisasiSNJual"
        Me.cboOtorisasiSNJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOtorisasiSNJual.Properties.Appearance.Options.UseFont = True
        Me.cboOtorisasiSNJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboOtorisasiSNJual.Properties.Items.AddRange(New Object() {"1. Ya : Dengan Otorisasi", "2. Tidak ada proteksi", "3. Ya : Tanpa Otorisasi (Hanya Pesan Saja)"})
        Me.cboOtorisasiSNJual.Properties.MaxLength = 20
        Me.cboOtorisasiSNJual.Size = New System.Drawing.Size(174, 20)
        Me.cboOtorisasiSNJual.TabIndex = 130
        Me.cboOtorisasiSNJual.TabStop = False
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.LabelControl321)
        Me.TabPage6.Controls.Add(Me.cboProteksiLimitTipeBayar)
        Me.TabPage6.Controls.Add(Me.LabelControl319)
        Me.TabPage6.Controls.Add(Me.LabelControl320)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(942, 279)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Otorisasi 2"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'LabelControl321
        '
        Me.LabelControl321.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl321.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl321.Appearance.Options.UseFont = True
        Me.LabelControl321.Appearance.Options.UseForeColor = True
        Me.LabelControl321.Appearance.Options.UseTextOptions = True
        Me.LabelControl321.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl321.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl321.Location = New System.Drawing.Point(289, 5)
        Me.LabelControl321.Name = "LabelControl321"
        Me.LabelControl321.Size = New System.Drawing.Size(626, 26)
        Me.LabelControl321.TabIndex = 187
        Me.LabelControl321.Text = "*Proteksi bila saldo akhir tipe bayar tidak mencukupi pada saat Pembayaran,Nota K" & _
    "redit,Kas/Bank Keluar dan Transfer Kas/Bank. *Menjaga supaya saldo tidak minus."
        '
        'cboProteksiLimitTipeBayar
        '
        Me.cboProteksiLimitTipeBayar.EditValue = "Ya"
        Me.cboProteksiLimitTipeBayar.Location = New System.Drawing.Point(231, 8)
        Me.cboProteksiLimitTipeBayar.Name = "cboProteksiLimitTipeBayar"
        Me.cboProteksiLimitTipeBayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboProteksiLimitTipeBayar.Properties.Appearance.Options.UseFont = True
        Me.cboProteksiLimitTipeBayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboProteksiLimitTipeBayar.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboProteksiLimitTipeBayar.Properties.MaxLength = 20
        Me.cboProteksiLimitTipeBayar.Size = New System.Drawing.Size(51, 20)
        Me.cboProteksiLimitTipeBayar.TabIndex = 186
        Me.cboProteksiLimitTipeBayar.TabStop = False
        '
        'LabelControl319
        '
        Me.LabelControl319.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl319.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl319.Appearance.Options.UseFont = True
        Me.LabelControl319.Appearance.Options.UseForeColor = True
        Me.LabelControl319.Appearance.Options.UseTextOptions = True
        Me.LabelControl319.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl319.Location = New System.Drawing.Point(12, 11)
        Me.LabelControl319.Name = "LabelControl319"
        Me.LabelControl319.Size = New System.Drawing.Size(116, 13)
        Me.LabelControl319.TabIndex = 184
        Me.LabelControl319.Text = "Proteksi Limit Tipe Bayar"
        '
        'LabelControl320
        '
        Me.LabelControl320.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl320.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl320.Appearance.Options.UseFont = True
        Me.LabelControl320.Appearance.Options.UseForeColor = True
        Me.LabelControl320.Location = New System.Drawing.Point(221, 10)
        Me.LabelControl320.Name = "LabelControl320"
        Me.LabelControl320.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl320.TabIndex = 185
        Me.LabelControl320.Text = ":"
        '
        'GroupControl12
        '
        Me.GroupControl12.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl12.AppearanceCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupControl12.AppearanceCaption.Options.UseFont = True
        Me.GroupControl12.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl12.Controls.Add(Me.LabelControl113)
        Me.GroupControl12.Controls.Add(Me.LabelControl112)
        Me.GroupControl12.Controls.Add(Me.txtHitBiaya)
        Me.GroupControl12.Controls.Add(Me.LabelControl72)
        Me.GroupControl12.Controls.Add(Me.txtHitHPP)
        Me.GroupControl12.Controls.Add(Me.LabelControl71)
        Me.GroupControl12.Location = New System.Drawing.Point(565, 528)
        Me.GroupControl12.Name = "GroupControl12"
        Me.GroupControl12.Size = New System.Drawing.Size(287, 79)
        Me.GroupControl12.TabIndex = 11
        Me.GroupControl12.Text = "HPP"
        Me.GroupControl12.Visible = False
        '
        'LabelControl113
        '
        Me.LabelControl113.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl113.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl113.Appearance.Options.UseFont = True
        Me.LabelControl113.Appearance.Options.UseForeColor = True
        Me.LabelControl113.Location = New System.Drawing.Point(159, 56)
        Me.LabelControl113.Name = "LabelControl113"
        Me.LabelControl113.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl113.TabIndex = 95
        Me.LabelControl113.Text = ":"
        '
        'LabelControl112
        '
        Me.LabelControl112.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl112.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl112.Appearance.Options.UseFont = True
        Me.LabelControl112.Appearance.Options.UseForeColor = True
        Me.LabelControl112.Location = New System.Drawing.Point(159, 32)
        Me.LabelControl112.Name = "LabelControl112"
        Me.LabelControl112.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl112.TabIndex = 94
        Me.LabelControl112.Text = ":"
        '
        'txtHitBiaya
        '
        Me.txtHitBiaya.EditValue = CType(0, Short)
        Me.txtHitBiaya.Location = New System.Drawing.Point(179, 53)
        Me.txtHitBiaya.Name = "txtHitBiaya"
        Me.txtHitBiaya.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHitBiaya.Properties.Appearance.Options.UseFont = True
        Me.txtHitBiaya.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtHitBiaya.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Ya", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Tidak", CType(1, Short), -1)})
        Me.txtHitBiaya.Size = New System.Drawing.Size(94, 20)
        Me.txtHitBiaya.TabIndex = 1
        '
        'LabelControl72
        '
        Me.LabelControl72.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl72.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl72.Appearance.Options.UseFont = True
        Me.LabelControl72.Appearance.Options.UseForeColor = True
        Me.LabelControl72.Location = New System.Drawing.Point(12, 56)
        Me.LabelControl72.Name = "LabelControl72"
        Me.LabelControl72.Size = New System.Drawing.Size(87, 13)
        Me.LabelControl72.TabIndex = 78
        Me.LabelControl72.Text = "Perhitungan Biaya"
        '
        'txtHitHPP
        '
        Me.txtHitHPP.EditValue = CType(0, Short)
        Me.txtHitHPP.Location = New System.Drawing.Point(179, 29)
        Me.txtHitHPP.Name = "txtHitHPP"
        Me.txtHitHPP.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHitHPP.Properties.Appearance.Options.UseFont = True
        Me.txtHitHPP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtHitHPP.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Average", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("FIFO", CType(1, Short), -1)})
        Me.txtHitHPP.Size = New System.Drawing.Size(94, 20)
        Me.txtHitHPP.TabIndex = 0
        '
        'LabelControl71
        '
        Me.LabelControl71.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl71.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl71.Appearance.Options.UseFont = True
        Me.LabelControl71.Appearance.Options.UseForeColor = True
        Me.LabelControl71.Location = New System.Drawing.Point(12, 32)
        Me.LabelControl71.Name = "LabelControl71"
        Me.LabelControl71.Size = New System.Drawing.Size(80, 13)
        Me.LabelControl71.TabIndex = 76
        Me.LabelControl71.Text = "Perhitungan HPP"
        '
        'GroupControl11
        '
        Me.GroupControl11.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl11.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl11.AppearanceCaption.Options.UseFont = True
        Me.GroupControl11.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl11.Controls.Add(Me.LabelControl291)
        Me.GroupControl11.Controls.Add(Me.cboStartup)
        Me.GroupControl11.Controls.Add(Me.LabelControl292)
        Me.GroupControl11.Controls.Add(Me.LabelControl185)
        Me.GroupControl11.Controls.Add(Me.cboTampilKeGD)
        Me.GroupControl11.Controls.Add(Me.LabelControl186)
        Me.GroupControl11.Controls.Add(Me.LabelControl167)
        Me.GroupControl11.Controls.Add(Me.cboMLogin_GD)
        Me.GroupControl11.Controls.Add(Me.LabelControl168)
        Me.GroupControl11.Controls.Add(Me.LabelControl157)
        Me.GroupControl11.Controls.Add(Me.cboLRHargaUnit)
        Me.GroupControl11.Controls.Add(Me.LabelControl158)
        Me.GroupControl11.Controls.Add(Me.LabelControl120)
        Me.GroupControl11.Controls.Add(Me.LabelControl121)
        Me.GroupControl11.Controls.Add(Me.txtAutolockTempo)
        Me.GroupControl11.Controls.Add(Me.LabelControl122)
        Me.GroupControl11.Controls.Add(Me.LabelControl116)
        Me.GroupControl11.Controls.Add(Me.cboTglMundur)
        Me.GroupControl11.Controls.Add(Me.LabelControl63)
        Me.GroupControl11.Controls.Add(Me.LabelControl115)
        Me.GroupControl11.Controls.Add(Me.txtPelangganUmum)
        Me.GroupControl11.Controls.Add(Me.LabelControl54)
        Me.GroupControl11.Controls.Add(Me.txtNamaPelangganUmum)
        Me.GroupControl11.Location = New System.Drawing.Point(7, 6)
        Me.GroupControl11.Name = "GroupControl11"
        Me.GroupControl11.Size = New System.Drawing.Size(471, 154)
        Me.GroupControl11.TabIndex = 10
        Me.GroupControl11.Text = "Default "
        '
        'LabelControl291
        '
        Me.LabelControl291.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl291.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl291.Appearance.Options.UseFont = True
        Me.LabelControl291.Appearance.Options.UseForeColor = True
        Me.LabelControl291.Location = New System.Drawing.Point(172, 28)
        Me.LabelControl291.Name = "LabelControl291"
        Me.LabelControl291.Size = New System.Drawing.Size(3, 13)
        Me.LabelControl291.TabIndex = 143
        Me.LabelControl291.Text = ":"
        '
        'cboStartup
        '
        Me.cboStartup.EditValue = "Default"
        Me.cboStartup.Enabled = False
        Me.cboStartup.Location = New System.Drawing.Point(182, 26)
        Me.cboStartup.Name = "cboStartup"
        Me.cboStartup.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStartup.Properties.Appearance.Options.UseFont = True
        Me.cboStartup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStartup.Properties.Items.AddRange(New Object() {"Default", "Full Screen"})
        Me.cboStartup.Properties.MaxLength = 20
        Me.cboStartup.Properties.ReadOnly = True
        Me.cboStartup.Size = New System.Drawing.Size(150, 20)
        Me.cboStartup.TabIndex = 142
        Me.cboStartup.TabStop = False
        '
        'LabelControl292
        '
        Me.LabelControl292.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl292.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl292.Appearance.Options.UseFont = True
        Me.LabelControl292.Appearance.Options.UseForeColor = True
        Me.LabelControl292.Appearance.Options.UseTextOptions = True
        Me.LabelControl292.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl292.Location = New System.Drawing.Point(12, 28)
        Me.LabelControl292.Name = "LabelControl292"
        Me.LabelControl292.Size = New System.Drawing.Size(142, 13)
        Me.LabelControl292.TabIndex = 141
        Me.LabelControl292.Text = "Startup Program Feature"
        '
        'LabelControl185
        '
        Me.LabelControl185.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl185.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl185.Appearance.Options.UseFont = True
        Me.LabelControl185.Appearance.Options.UseForeColor = True
        Me.LabelControl185.Location = New System.Drawing.Point(172, 117)
        Me.LabelControl185.Name = "LabelControl185"
        Me.LabelControl185.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl185.TabIndex = 140
        Me.LabelControl185.Text = ":"
        '
        'cboTampilKeGD
        '
        Me.cboTampilKeGD.EditValue = "1. Tampilkan semua Gudang"
        Me.cboTampilKeGD.Location = New System.Drawing.Point(182, 114)
        Me.cboTampilKeGD.Name = "cboTampilKeGD"
        Me.cboTampilKeGD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTampilKeGD.Properties.Appearance.Options.UseFont = True
        Me.cboTampilKeGD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTampilKeGD.Properties.Items.AddRange(New Object() {"1. Tampilkan semua Gudang", "2. Tampilkan berdasarkan Gudang di Master User"})
        Me.cboTampilKeGD.Properties.MaxLength = 20
        Me.cboTampilKeGD.Size = New System.Drawing.Size(279, 20)
        Me.cboTampilKeGD.TabIndex = 139
        Me.cboTampilKeGD.TabStop = False
        '
        'LabelControl186
        '
        Me.LabelControl186.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl186.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl186.Appearance.Options.UseFont = True
        Me.LabelControl186.Appearance.Options.UseForeColor = True
        Me.LabelControl186.Appearance.Options.UseTextOptions = True
        Me.LabelControl186.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl186.Location = New System.Drawing.Point(12, 116)
        Me.LabelControl186.Name = "LabelControl186"
        Me.LabelControl186.Size = New System.Drawing.Size(124, 13)
        Me.LabelControl186.TabIndex = 138
        Me.LabelControl186.Text = "Ke GD di Transfer Gudang"
        '
        'LabelControl167
        '
        Me.LabelControl167.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl167.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl167.Appearance.Options.UseFont = True
        Me.LabelControl167.Appearance.Options.UseForeColor = True
        Me.LabelControl167.Location = New System.Drawing.Point(172, 95)
        Me.LabelControl167.Name = "LabelControl167"
        Me.LabelControl167.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl167.TabIndex = 137
        Me.LabelControl167.Text = ":"
        '
        'cboMLogin_GD
        '
        Me.cboMLogin_GD.EditValue = "Tidak"
        Me.cboMLogin_GD.Location = New System.Drawing.Point(182, 92)
        Me.cboMLogin_GD.Name = "cboMLogin_GD"
        Me.cboMLogin_GD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMLogin_GD.Properties.Appearance.Options.UseFont = True
        Me.cboMLogin_GD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboMLogin_GD.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboMLogin_GD.Properties.MaxLength = 20
        Me.cboMLogin_GD.Size = New System.Drawing.Size(60, 20)
        Me.cboMLogin_GD.TabIndex = 136
        Me.cboMLogin_GD.TabStop = False
        '
        'LabelControl168
        '
        Me.LabelControl168.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl168.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl168.Appearance.Options.UseFont = True
        Me.LabelControl168.Appearance.Options.UseForeColor = True
        Me.LabelControl168.Appearance.Options.UseTextOptions = True
        Me.LabelControl168.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl168.Location = New System.Drawing.Point(12, 94)
        Me.LabelControl168.Name = "LabelControl168"
        Me.LabelControl168.Size = New System.Drawing.Size(143, 13)
        Me.LabelControl168.TabIndex = 135
        Me.LabelControl168.Text = "Daftar Gudang di Master User"
        '
        'LabelControl157
        '
        Me.LabelControl157.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl157.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl157.Appearance.Options.UseFont = True
        Me.LabelControl157.Appearance.Options.UseForeColor = True
        Me.LabelControl157.Location = New System.Drawing.Point(172, 72)
        Me.LabelControl157.Name = "LabelControl157"
        Me.LabelControl157.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl157.TabIndex = 125
        Me.LabelControl157.Text = ":"
        '
        'cboLRHargaUnit
        '
        Me.cboLRHargaUnit.EditValue = "Tidak"
        Me.cboLRHargaUnit.Location = New System.Drawing.Point(182, 70)
        Me.cboLRHargaUnit.Name = "cboLRHargaUnit"
        Me.cboLRHargaUnit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLRHargaUnit.Properties.Appearance.Options.UseFont = True
        Me.cboLRHargaUnit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLRHargaUnit.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboLRHargaUnit.Properties.MaxLength = 20
        Me.cboLRHargaUnit.Size = New System.Drawing.Size(60, 20)
        Me.cboLRHargaUnit.TabIndex = 124
        Me.cboLRHargaUnit.TabStop = False
        '
        'LabelControl158
        '
        Me.LabelControl158.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl158.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl158.Appearance.Options.UseFont = True
        Me.LabelControl158.Appearance.Options.UseForeColor = True
        Me.LabelControl158.Appearance.Options.UseTextOptions = True
        Me.LabelControl158.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl158.Location = New System.Drawing.Point(12, 72)
        Me.LabelControl158.Name = "LabelControl158"
        Me.LabelControl158.Size = New System.Drawing.Size(147, 13)
        Me.LabelControl158.TabIndex = 123
        Me.LabelControl158.Text = "Lap. Laba/Rugi dgn Harga Unit"
        '
        'LabelControl120
        '
        Me.LabelControl120.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl120.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl120.Appearance.Options.UseFont = True
        Me.LabelControl120.Appearance.Options.UseForeColor = True
        Me.LabelControl120.Location = New System.Drawing.Point(437, 93)
        Me.LabelControl120.Name = "LabelControl120"
        Me.LabelControl120.Size = New System.Drawing.Size(4, 18)
        Me.LabelControl120.TabIndex = 95
        Me.LabelControl120.Text = ":"
        Me.LabelControl120.Visible = False
        '
        'LabelControl121
        '
        Me.LabelControl121.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl121.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl121.Appearance.Options.UseFont = True
        Me.LabelControl121.Appearance.Options.UseForeColor = True
        Me.LabelControl121.Location = New System.Drawing.Point(506, 97)
        Me.LabelControl121.Name = "LabelControl121"
        Me.LabelControl121.Size = New System.Drawing.Size(66, 18)
        Me.LabelControl121.TabIndex = 94
        Me.LabelControl121.Text = "jam sekali"
        Me.LabelControl121.Visible = False
        '
        'txtAutolockTempo
        '
        Me.txtAutolockTempo.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtAutolockTempo.Location = New System.Drawing.Point(449, 91)
        Me.txtAutolockTempo.Name = "txtAutolockTempo"
        Me.txtAutolockTempo.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAutolockTempo.Properties.Appearance.Options.UseFont = True
        Me.txtAutolockTempo.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtAutolockTempo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAutolockTempo.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtAutolockTempo.Properties.MaxLength = 20
        Me.txtAutolockTempo.Properties.NullText = "0"
        Me.txtAutolockTempo.Size = New System.Drawing.Size(51, 24)
        Me.txtAutolockTempo.TabIndex = 92
        Me.txtAutolockTempo.Visible = False
        '
        'LabelControl122
        '
        Me.LabelControl122.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl122.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl122.Appearance.Options.UseFont = True
        Me.LabelControl122.Appearance.Options.UseForeColor = True
        Me.LabelControl122.Location = New System.Drawing.Point(279, 93)
        Me.LabelControl122.Name = "LabelControl122"
        Me.LabelControl122.Size = New System.Drawing.Size(76, 13)
        Me.LabelControl122.TabIndex = 93
        Me.LabelControl122.Text = "Autolock Tempo"
        Me.LabelControl122.Visible = False
        '
        'LabelControl116
        '
        Me.LabelControl116.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl116.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl116.Appearance.Options.UseFont = True
        Me.LabelControl116.Appearance.Options.UseForeColor = True
        Me.LabelControl116.Location = New System.Drawing.Point(172, 50)
        Me.LabelControl116.Name = "LabelControl116"
        Me.LabelControl116.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl116.TabIndex = 87
        Me.LabelControl116.Text = ":"
        '
        'LabelControl115
        '
        Me.LabelControl115.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl115.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl115.Appearance.Options.UseFont = True
        Me.LabelControl115.Appearance.Options.UseForeColor = True
        Me.LabelControl115.Location = New System.Drawing.Point(439, 70)
        Me.LabelControl115.Name = "LabelControl115"
        Me.LabelControl115.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl115.TabIndex = 86
        Me.LabelControl115.Text = ":"
        Me.LabelControl115.Visible = False
        '
        'GroupControl10
        '
        Me.GroupControl10.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl10.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl10.AppearanceCaption.Options.UseFont = True
        Me.GroupControl10.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl10.Controls.Add(Me.LabelControl111)
        Me.GroupControl10.Controls.Add(Me.txtBackupPath)
        Me.GroupControl10.Controls.Add(Me.LabelControl61)
        Me.GroupControl10.Location = New System.Drawing.Point(484, 6)
        Me.GroupControl10.Name = "GroupControl10"
        Me.GroupControl10.Size = New System.Drawing.Size(471, 52)
        Me.GroupControl10.TabIndex = 9
        Me.GroupControl10.Text = "Backup Database "
        '
    End Sub

#End Region

End Class
