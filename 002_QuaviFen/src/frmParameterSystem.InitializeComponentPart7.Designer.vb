Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Me.LabelControl38.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl38.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl38.Appearance.Options.UseFont = True
        Me.LabelControl38.Appearance.Options.UseForeColor = True
        Me.LabelControl38.Appearance.Options.UseTextOptions = True
        Me.LabelControl38.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl38.Location = New System.Drawing.Point(13, 126)
        Me.LabelControl38.Name = "LabelControl38"
        Me.LabelControl38.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl38.TabIndex = 36
        Me.LabelControl38.Text = "Retur Penjualan"
        '
        'LabelControl39
        '
        Me.LabelControl39.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl39.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl39.Appearance.Options.UseFont = True
        Me.LabelControl39.Appearance.Options.UseForeColor = True
        Me.LabelControl39.Appearance.Options.UseTextOptions = True
        Me.LabelControl39.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl39.Location = New System.Drawing.Point(13, 78)
        Me.LabelControl39.Name = "LabelControl39"
        Me.LabelControl39.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl39.TabIndex = 35
        Me.LabelControl39.Text = "Retur Pembelian"
        '
        'BackstageViewClientControl2
        '
        Me.BackstageViewClientControl2.Controls.Add(Me.LabelControl258)
        Me.BackstageViewClientControl2.Controls.Add(Me.GroupControl17)
        Me.BackstageViewClientControl2.Controls.Add(Me.cboHPPLabaRugi)
        Me.BackstageViewClientControl2.Controls.Add(Me.LabelControl259)
        Me.BackstageViewClientControl2.Controls.Add(Me.TabControl1)
        Me.BackstageViewClientControl2.Controls.Add(Me.GroupControl12)
        Me.BackstageViewClientControl2.Controls.Add(Me.GroupControl5)
        Me.BackstageViewClientControl2.Controls.Add(Me.GroupControl11)
        Me.BackstageViewClientControl2.Controls.Add(Me.GroupControl10)
        Me.BackstageViewClientControl2.Controls.Add(Me.LabelControl135)
        Me.BackstageViewClientControl2.Controls.Add(Me.txtPelangganSendiri)
        Me.BackstageViewClientControl2.Controls.Add(Me.txtNamaPelangganSendiri)
        Me.BackstageViewClientControl2.Controls.Add(Me.LabelControl136)
        Me.BackstageViewClientControl2.Location = New System.Drawing.Point(137, 0)
        Me.BackstageViewClientControl2.Name = "BackstageViewClientControl2"
        Me.BackstageViewClientControl2.Size = New System.Drawing.Size(1213, 690)
        Me.BackstageViewClientControl2.TabIndex = 0
        '
        'LabelControl258
        '
        Me.LabelControl258.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl258.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl258.Appearance.Options.UseFont = True
        Me.LabelControl258.Appearance.Options.UseForeColor = True
        Me.LabelControl258.Appearance.Options.UseTextOptions = True
        Me.LabelControl258.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl258.Location = New System.Drawing.Point(275, 579)
        Me.LabelControl258.Name = "LabelControl258"
        Me.LabelControl258.Size = New System.Drawing.Size(142, 13)
        Me.LabelControl258.TabIndex = 169
        Me.LabelControl258.Text = "Perhitungan HPP di Laba/Rugi"
        Me.LabelControl258.Visible = False
        '
        'GroupControl17
        '
        Me.GroupControl17.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl17.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl17.AppearanceCaption.Options.UseFont = True
        Me.GroupControl17.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl17.Controls.Add(Me.txtOtorisasiUser3)
        Me.GroupControl17.Controls.Add(Me.txtOtorisasiUser2)
        Me.GroupControl17.Controls.Add(Me.txtOtorisasiUser1)
        Me.GroupControl17.Controls.Add(Me.LabelControl206)
        Me.GroupControl17.Controls.Add(Me.LabelControl207)
        Me.GroupControl17.Controls.Add(Me.LabelControl208)
        Me.GroupControl17.Location = New System.Drawing.Point(698, 62)
        Me.GroupControl17.Name = "GroupControl17"
        Me.GroupControl17.Size = New System.Drawing.Size(257, 98)
        Me.GroupControl17.TabIndex = 157
        Me.GroupControl17.Text = "Otorisasi User"
        '
        'txtOtorisasiUser3
        '
        Me.txtOtorisasiUser3.Location = New System.Drawing.Point(34, 70)
        Me.txtOtorisasiUser3.Name = "txtOtorisasiUser3"
        Me.txtOtorisasiUser3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtorisasiUser3.Properties.Appearance.Options.UseFont = True
        Me.txtOtorisasiUser3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtOtorisasiUser3.Properties.MaxLength = 20
        Me.txtOtorisasiUser3.Size = New System.Drawing.Size(213, 20)
        Me.txtOtorisasiUser3.TabIndex = 35
        '
        'txtOtorisasiUser2
        '
        Me.txtOtorisasiUser2.Location = New System.Drawing.Point(34, 48)
        Me.txtOtorisasiUser2.Name = "txtOtorisasiUser2"
        Me.txtOtorisasiUser2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtorisasiUser2.Properties.Appearance.Options.UseFont = True
        Me.txtOtorisasiUser2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtOtorisasiUser2.Properties.MaxLength = 20
        Me.txtOtorisasiUser2.Size = New System.Drawing.Size(213, 20)
        Me.txtOtorisasiUser2.TabIndex = 34
        '
        'txtOtorisasiUser1
        '
        Me.txtOtorisasiUser1.Location = New System.Drawing.Point(34, 26)
        Me.txtOtorisasiUser1.Name = "txtOtorisasiUser1"
        Me.txtOtorisasiUser1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtorisasiUser1.Properties.Appearance.Options.UseFont = True
        Me.txtOtorisasiUser1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtOtorisasiUser1.Properties.MaxLength = 20
        Me.txtOtorisasiUser1.Size = New System.Drawing.Size(213, 20)
        Me.txtOtorisasiUser1.TabIndex = 33
        '
        'LabelControl206
        '
        Me.LabelControl206.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl206.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl206.Appearance.Options.UseFont = True
        Me.LabelControl206.Appearance.Options.UseForeColor = True
        Me.LabelControl206.Appearance.Options.UseTextOptions = True
        Me.LabelControl206.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl206.Location = New System.Drawing.Point(12, 73)
        Me.LabelControl206.Name = "LabelControl206"
        Me.LabelControl206.Size = New System.Drawing.Size(10, 13)
        Me.LabelControl206.TabIndex = 32
        Me.LabelControl206.Text = "3."
        '
        'LabelControl207
        '
        Me.LabelControl207.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl207.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl207.Appearance.Options.UseFont = True
        Me.LabelControl207.Appearance.Options.UseForeColor = True
        Me.LabelControl207.Appearance.Options.UseTextOptions = True
        Me.LabelControl207.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl207.Location = New System.Drawing.Point(12, 51)
        Me.LabelControl207.Name = "LabelControl207"
        Me.LabelControl207.Size = New System.Drawing.Size(10, 13)
        Me.LabelControl207.TabIndex = 31
        Me.LabelControl207.Text = "2."
        '
        'LabelControl208
        '
        Me.LabelControl208.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl208.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl208.Appearance.Options.UseFont = True
        Me.LabelControl208.Appearance.Options.UseForeColor = True
        Me.LabelControl208.Appearance.Options.UseTextOptions = True
        Me.LabelControl208.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl208.Location = New System.Drawing.Point(12, 29)
        Me.LabelControl208.Name = "LabelControl208"
        Me.LabelControl208.Size = New System.Drawing.Size(10, 13)
        Me.LabelControl208.TabIndex = 25
        Me.LabelControl208.Text = "1."
        '
        'cboHPPLabaRugi
        '
        Me.cboHPPLabaRugi.EditValue = "Average"
        Me.cboHPPLabaRugi.Location = New System.Drawing.Point(445, 577)
        Me.cboHPPLabaRugi.Name = "cboHPPLabaRugi"
        Me.cboHPPLabaRugi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHPPLabaRugi.Properties.Appearance.Options.UseFont = True
        Me.cboHPPLabaRugi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHPPLabaRugi.Properties.Items.AddRange(New Object() {"FIFO", "Average"})
        Me.cboHPPLabaRugi.Properties.MaxLength = 20
        Me.cboHPPLabaRugi.Size = New System.Drawing.Size(64, 20)
        Me.cboHPPLabaRugi.TabIndex = 170
        Me.cboHPPLabaRugi.TabStop = False
        Me.cboHPPLabaRugi.Visible = False
        '
        'LabelControl259
        '
        Me.LabelControl259.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl259.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl259.Appearance.Options.UseFont = True
        Me.LabelControl259.Appearance.Options.UseForeColor = True
        Me.LabelControl259.Location = New System.Drawing.Point(435, 579)
        Me.LabelControl259.Name = "LabelControl259"
        Me.LabelControl259.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl259.TabIndex = 171
        Me.LabelControl259.Text = ":"
        Me.LabelControl259.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(8, 166)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(950, 305)
        Me.TabControl1.TabIndex = 156
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PanelControl7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(942, 279)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Form 1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'PanelControl7
        '
        Me.PanelControl7.Controls.Add(Me.LabelControl293)
        Me.PanelControl7.Controls.Add(Me.LabelControl294)
        Me.PanelControl7.Controls.Add(Me.cboInfoHargaMinimum)
        Me.PanelControl7.Controls.Add(Me.LabelControl281)
        Me.PanelControl7.Controls.Add(Me.LabelControl282)
        Me.PanelControl7.Controls.Add(Me.cboLevelHargaJual)
        Me.PanelControl7.Controls.Add(Me.LabelControl156)
        Me.PanelControl7.Controls.Add(Me.cboTipeInputBarangJual)
        Me.PanelControl7.Controls.Add(Me.LabelControl243)
        Me.PanelControl7.Controls.Add(Me.LabelControl155)
        Me.PanelControl7.Controls.Add(Me.LabelControl244)
        Me.PanelControl7.Controls.Add(Me.LabelControl245)
        Me.PanelControl7.Controls.Add(Me.cboRefTerimaServiceDuplikat)
        Me.PanelControl7.Controls.Add(Me.LabelControl246)
        Me.PanelControl7.Controls.Add(Me.LabelControl247)
        Me.PanelControl7.Controls.Add(Me.cboRefGantiServiceDuplikat)
        Me.PanelControl7.Controls.Add(Me.LabelControl248)
        Me.PanelControl7.Controls.Add(Me.LabelControl200)
        Me.PanelControl7.Controls.Add(Me.LabelControl199)
        Me.PanelControl7.Controls.Add(Me.LabelControl198)
        Me.PanelControl7.Controls.Add(Me.LabelControl197)
        Me.PanelControl7.Controls.Add(Me.LabelControl154)
        Me.PanelControl7.Controls.Add(Me.LabelControl191)
        Me.PanelControl7.Controls.Add(Me.cboDefaultHJual)
        Me.PanelControl7.Controls.Add(Me.cboRefBeliDuplikat)
        Me.PanelControl7.Controls.Add(Me.LabelControl192)
        Me.PanelControl7.Controls.Add(Me.LabelControl165)
        Me.PanelControl7.Controls.Add(Me.LabelControl166)
        Me.PanelControl7.Controls.Add(Me.LabelControl171)
        Me.PanelControl7.Controls.Add(Me.LabelControl69)
        Me.PanelControl7.Controls.Add(Me.cboTampilDiscPajakLain2)
        Me.PanelControl7.Controls.Add(Me.cboRefJualDuplikat)
        Me.PanelControl7.Controls.Add(Me.LabelControl149)
        Me.PanelControl7.Controls.Add(Me.LabelControl170)
        Me.PanelControl7.Controls.Add(Me.LabelControl150)
        Me.PanelControl7.Controls.Add(Me.LabelControl173)
        Me.PanelControl7.Controls.Add(Me.cboTampilCetakJual)
        Me.PanelControl7.Controls.Add(Me.cboHppGridJual)
        Me.PanelControl7.Controls.Add(Me.LabelControl172)
        Me.PanelControl7.Controls.Add(Me.LabelControl133)
        Me.PanelControl7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl7.Location = New System.Drawing.Point(3, 3)
        Me.PanelControl7.Name = "PanelControl7"
        Me.PanelControl7.Size = New System.Drawing.Size(936, 273)
        Me.PanelControl7.TabIndex = 0
        '
        'LabelControl293
        '
        Me.LabelControl293.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl293.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl293.Appearance.Options.UseFont = True
        Me.LabelControl293.Appearance.Options.UseForeColor = True
        Me.LabelControl293.Location = New System.Drawing.Point(171, 230)
        Me.LabelControl293.Name = "LabelControl293"
        Me.LabelControl293.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl293.TabIndex = 174
        Me.LabelControl293.Text = ":"
        '
        'LabelControl294
        '
        Me.LabelControl294.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl294.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl294.Appearance.Options.UseFont = True
        Me.LabelControl294.Appearance.Options.UseForeColor = True
        Me.LabelControl294.Appearance.Options.UseTextOptions = True
        Me.LabelControl294.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl294.Location = New System.Drawing.Point(11, 230)
        Me.LabelControl294.Name = "LabelControl294"
        Me.LabelControl294.Size = New System.Drawing.Size(95, 13)
        Me.LabelControl294.TabIndex = 172
        Me.LabelControl294.Text = "Info Harga Minimum"
        '
        'cboInfoHargaMinimum
        '
        Me.cboInfoHargaMinimum.EditValue = "Ya"
        Me.cboInfoHargaMinimum.Location = New System.Drawing.Point(181, 228)
        Me.cboInfoHargaMinimum.Name = "cboInfoHargaMinimum"
        Me.cboInfoHargaMinimum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInfoHargaMinimum.Properties.Appearance.Options.UseFont = True
        Me.cboInfoHargaMinimum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboInfoHargaMinimum.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboInfoHargaMinimum.Properties.MaxLength = 20
        Me.cboInfoHargaMinimum.Size = New System.Drawing.Size(51, 20)
        Me.cboInfoHargaMinimum.TabIndex = 173
        Me.cboInfoHargaMinimum.TabStop = False
        '
        'LabelControl281
        '
        Me.LabelControl281.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl281.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl281.Appearance.Options.UseFont = True
        Me.LabelControl281.Appearance.Options.UseForeColor = True
        Me.LabelControl281.Location = New System.Drawing.Point(171, 185)
        Me.LabelControl281.Name = "LabelControl281"
        Me.LabelControl281.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl281.TabIndex = 171
        Me.LabelControl281.Text = ":"
        '
        'LabelControl282
        '
        Me.LabelControl282.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl282.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl282.Appearance.Options.UseFont = True
        Me.LabelControl282.Appearance.Options.UseForeColor = True
        Me.LabelControl282.Appearance.Options.UseTextOptions = True
        Me.LabelControl282.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl282.Location = New System.Drawing.Point(11, 185)
        Me.LabelControl282.Name = "LabelControl282"
        Me.LabelControl282.Size = New System.Drawing.Size(136, 13)
        Me.LabelControl282.TabIndex = 169
        Me.LabelControl282.Text = "Tipe Input Barang Penjualan"
        '
        'cboLevelHargaJual
        '
        Me.cboLevelHargaJual.EditValue = "Harga Jual Standard"
        Me.cboLevelHargaJual.Location = New System.Drawing.Point(181, 205)
        Me.cboLevelHargaJual.Name = "cboLevelHargaJual"
        Me.cboLevelHargaJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLevelHargaJual.Properties.Appearance.Options.UseFont = True
        Me.cboLevelHargaJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLevelHargaJual.Properties.Items.AddRange(New Object() {"Harga Jual 4 Level", "Harga Jual Standard", "Harga Jual 2 Level (Grosir & Eceran)", "Harga Jual 3 Level"})
        Me.cboLevelHargaJual.Properties.MaxLength = 20
        Me.cboLevelHargaJual.Size = New System.Drawing.Size(195, 20)
        Me.cboLevelHargaJual.TabIndex = 121
        Me.cboLevelHargaJual.TabStop = False
        '
        'LabelControl156
        '
        Me.LabelControl156.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl156.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl156.Appearance.Options.UseFont = True
        Me.LabelControl156.Appearance.Options.UseForeColor = True
        Me.LabelControl156.Appearance.Options.UseTextOptions = True
        Me.LabelControl156.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl156.Location = New System.Drawing.Point(86, 207)
        Me.LabelControl156.Name = "LabelControl156"
        Me.LabelControl156.Size = New System.Drawing.Size(79, 13)
        Me.LabelControl156.TabIndex = 120
        Me.LabelControl156.Text = "Level Harga Jual"
        '
        'cboTipeInputBarangJual
        '
        Me.cboTipeInputBarangJual.EditValue = "Default"
        Me.cboTipeInputBarangJual.Location = New System.Drawing.Point(181, 183)
        Me.cboTipeInputBarangJual.Name = "cboTipeInputBarangJual"
        Me.cboTipeInputBarangJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTipeInputBarangJual.Properties.Appearance.Options.UseFont = True
        Me.cboTipeInputBarangJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTipeInputBarangJual.Properties.Items.AddRange(New Object() {"Default", "Tipe Form"})
        Me.cboTipeInputBarangJual.Properties.MaxLength = 20
        Me.cboTipeInputBarangJual.Size = New System.Drawing.Size(72, 20)
        Me.cboTipeInputBarangJual.TabIndex = 170
        Me.cboTipeInputBarangJual.TabStop = False
        '
        'LabelControl243
        '
        Me.LabelControl243.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl243.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl243.Appearance.Options.UseFont = True
        Me.LabelControl243.Appearance.Options.UseForeColor = True
        Me.LabelControl243.Appearance.Options.UseTextOptions = True
        Me.LabelControl243.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl243.Location = New System.Drawing.Point(375, 119)
        Me.LabelControl243.Name = "LabelControl243"
        Me.LabelControl243.Size = New System.Drawing.Size(283, 13)
        Me.LabelControl243.TabIndex = 168
        Me.LabelControl243.Text = "* kolom referensi di Ganti Service boleh duplikat atau tidak."
        '
        'LabelControl155
        '
        Me.LabelControl155.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl155.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl155.Appearance.Options.UseFont = True
        Me.LabelControl155.Appearance.Options.UseForeColor = True
        Me.LabelControl155.Location = New System.Drawing.Point(171, 207)
        Me.LabelControl155.Name = "LabelControl155"
        Me.LabelControl155.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl155.TabIndex = 122
        Me.LabelControl155.Text = ":"
        '
        'LabelControl244
        '
        Me.LabelControl244.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl244.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl244.Appearance.Options.UseFont = True
        Me.LabelControl244.Appearance.Options.UseForeColor = True
        Me.LabelControl244.Appearance.Options.UseTextOptions = True
        Me.LabelControl244.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl244.Location = New System.Drawing.Point(375, 98)
        Me.LabelControl244.Name = "LabelControl244"
        Me.LabelControl244.Size = New System.Drawing.Size(290, 13)
        Me.LabelControl244.TabIndex = 167
        Me.LabelControl244.Text = "* kolom referensi di Terima Service boleh duplikat atau tidak."
        '
        'LabelControl245
        '
        Me.LabelControl245.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl245.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl245.Appearance.Options.UseFont = True
        Me.LabelControl245.Appearance.Options.UseForeColor = True
        Me.LabelControl245.Location = New System.Drawing.Point(171, 97)
        Me.LabelControl245.Name = "LabelControl245"
        Me.LabelControl245.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl245.TabIndex = 166
        Me.LabelControl245.Text = ":"
        '
        'cboRefTerimaServiceDuplikat
        '
        Me.cboRefTerimaServiceDuplikat.EditValue = "1. Boleh Duplikat"
        Me.cboRefTerimaServiceDuplikat.Location = New System.Drawing.Point(181, 95)
        Me.cboRefTerimaServiceDuplikat.Name = "cboRefTerimaServiceDuplikat"
        Me.cboRefTerimaServiceDuplikat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRefTerimaServiceDuplikat.Properties.Appearance.Options.UseFont = True
        Me.cboRefTerimaServiceDuplikat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRefTerimaServiceDuplikat.Properties.Items.AddRange(New Object() {"1. Boleh Duplikat", "2. Tidak Boleh Duplikat"})
        Me.cboRefTerimaServiceDuplikat.Properties.MaxLength = 20
        Me.cboRefTerimaServiceDuplikat.Size = New System.Drawing.Size(183, 20)
        Me.cboRefTerimaServiceDuplikat.TabIndex = 165
        Me.cboRefTerimaServiceDuplikat.TabStop = False
        '
        'LabelControl246
        '
        Me.LabelControl246.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl246.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl246.Appearance.Options.UseFont = True
        Me.LabelControl246.Appearance.Options.UseForeColor = True
        Me.LabelControl246.Appearance.Options.UseTextOptions = True
        Me.LabelControl246.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl246.Location = New System.Drawing.Point(11, 97)
        Me.LabelControl246.Name = "LabelControl246"
        Me.LabelControl246.Size = New System.Drawing.Size(146, 13)
        Me.LabelControl246.TabIndex = 164
        Me.LabelControl246.Text = "Ref. di Terima Service Supplier"
        '
        'LabelControl247
        '
        Me.LabelControl247.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl247.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl247.Appearance.Options.UseFont = True
        Me.LabelControl247.Appearance.Options.UseForeColor = True
        Me.LabelControl247.Appearance.Options.UseTextOptions = True
        Me.LabelControl247.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl247.Location = New System.Drawing.Point(11, 119)
        Me.LabelControl247.Name = "LabelControl247"
        Me.LabelControl247.Size = New System.Drawing.Size(151, 13)
        Me.LabelControl247.TabIndex = 161
        Me.LabelControl247.Text = "Ref. di Ganti Service Pelanggan"
        '
        'cboRefGantiServiceDuplikat
        '
        Me.cboRefGantiServiceDuplikat.EditValue = "1. Boleh Duplikat"
        Me.cboRefGantiServiceDuplikat.Location = New System.Drawing.Point(181, 117)
        Me.cboRefGantiServiceDuplikat.Name = "cboRefGantiServiceDuplikat"
        Me.cboRefGantiServiceDuplikat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRefGantiServiceDuplikat.Properties.Appearance.Options.UseFont = True
        Me.cboRefGantiServiceDuplikat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRefGantiServiceDuplikat.Properties.Items.AddRange(New Object() {"1. Boleh Duplikat", "2. Tidak Boleh Duplikat"})
        Me.cboRefGantiServiceDuplikat.Properties.MaxLength = 20
        Me.cboRefGantiServiceDuplikat.Size = New System.Drawing.Size(183, 20)
        Me.cboRefGantiServiceDuplikat.TabIndex = 162
        Me.cboRefGantiServiceDuplikat.TabStop = False
        '
        'LabelControl248
        '
        Me.LabelControl248.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl248.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl248.Appearance.Options.UseFont = True
        Me.LabelControl248.Appearance.Options.UseForeColor = True
        Me.LabelControl248.Location = New System.Drawing.Point(171, 119)
        Me.LabelControl248.Name = "LabelControl248"
        Me.LabelControl248.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl248.TabIndex = 163
        Me.LabelControl248.Text = ":"
        '
        'LabelControl200
        '
        Me.LabelControl200.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl200.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl200.Appearance.Options.UseFont = True
        Me.LabelControl200.Appearance.Options.UseForeColor = True
        Me.LabelControl200.Appearance.Options.UseTextOptions = True
        Me.LabelControl200.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl200.Location = New System.Drawing.Point(375, 142)
        Me.LabelControl200.Name = "LabelControl200"
        Me.LabelControl200.Size = New System.Drawing.Size(537, 13)
        Me.LabelControl200.TabIndex = 160
        Me.LabelControl200.Text = "* pesan di proteksi pada saat ada penjualan di bawah harga modal, HPP nya dihitun" &
    "g dengan refund atau tidak."
        '
        'LabelControl199
        '
        Me.LabelControl199.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl199.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl199.Appearance.Options.UseFont = True
        Me.LabelControl199.Appearance.Options.UseForeColor = True
        Me.LabelControl199.Appearance.Options.UseTextOptions = True
        Me.LabelControl199.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl199.Location = New System.Drawing.Point(375, 75)
        Me.LabelControl199.Name = "LabelControl199"
        Me.LabelControl199.Size = New System.Drawing.Size(267, 13)
        Me.LabelControl199.TabIndex = 159
        Me.LabelControl199.Text = "* kolom referensi di penjualan boleh duplikat atau tidak."
        '
        'LabelControl198
        '
        Me.LabelControl198.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl198.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl198.Appearance.Options.UseFont = True
        Me.LabelControl198.Appearance.Options.UseForeColor = True
        Me.LabelControl198.Appearance.Options.UseTextOptions = True
        Me.LabelControl198.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl198.Location = New System.Drawing.Point(375, 54)
        Me.LabelControl198.Name = "LabelControl198"
        Me.LabelControl198.Size = New System.Drawing.Size(268, 13)
        Me.LabelControl198.TabIndex = 158
        Me.LabelControl198.Text = "* kolom referensi di pembelian boleh duplikat atau tidak."
        '
        'LabelControl197
        '
        Me.LabelControl197.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl197.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl197.Appearance.Options.UseFont = True
        Me.LabelControl197.Appearance.Options.UseForeColor = True
        Me.LabelControl197.Appearance.Options.UseTextOptions = True
        Me.LabelControl197.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl197.Location = New System.Drawing.Point(375, 31)
        Me.LabelControl197.Name = "LabelControl197"
        Me.LabelControl197.Size = New System.Drawing.Size(374, 13)
        Me.LabelControl197.TabIndex = 157
        Me.LabelControl197.Text = "* menampilkan Diskon,Ongkos,PPn dan Lain2 pada saat cetak nota penjualan."
        '
        'LabelControl154
        '
        Me.LabelControl154.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl154.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl154.Appearance.Options.UseFont = True
        Me.LabelControl154.Appearance.Options.UseForeColor = True
        Me.LabelControl154.Appearance.Options.UseTextOptions = True
        Me.LabelControl154.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl154.Location = New System.Drawing.Point(375, 10)
        Me.LabelControl154.Name = "LabelControl154"
        Me.LabelControl154.Size = New System.Drawing.Size(455, 13)
        Me.LabelControl154.TabIndex = 156
        Me.LabelControl154.Text = "* harga jual pada saat input penjualan selalu ambil dari Master barang atau penju" &
    "alan terakhir."
        '
        'LabelControl191
        '
        Me.LabelControl191.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl191.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl191.Appearance.Options.UseFont = True
        Me.LabelControl191.Appearance.Options.UseForeColor = True
        Me.LabelControl191.Location = New System.Drawing.Point(171, 53)
        Me.LabelControl191.Name = "LabelControl191"
        Me.LabelControl191.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl191.TabIndex = 155
        Me.LabelControl191.Text = ":"
        '
        'cboDefaultHJual
        '
        Me.cboDefaultHJual.EditValue = "1. Harga Jual dari Master Barang"
        Me.cboDefaultHJual.Location = New System.Drawing.Point(181, 7)
        Me.cboDefaultHJual.Name = "cboDefaultHJual"
        Me.cboDefaultHJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDefaultHJual.Properties.Appearance.Options.UseFont = True
        Me.cboDefaultHJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboDefaultHJual.Properties.Items.AddRange(New Object() {"1. Harga Jual dari Master Barang", "2. Harga Jual Terakhir"})
        Me.cboDefaultHJual.Properties.MaxLength = 20
        Me.cboDefaultHJual.Size = New System.Drawing.Size(183, 20)
        Me.cboDefaultHJual.TabIndex = 133
        Me.cboDefaultHJual.TabStop = False
        '
        'cboRefBeliDuplikat
        '
        Me.cboRefBeliDuplikat.EditValue = "1. Boleh Duplikat"
        Me.cboRefBeliDuplikat.Location = New System.Drawing.Point(181, 51)
        Me.cboRefBeliDuplikat.Name = "cboRefBeliDuplikat"
        Me.cboRefBeliDuplikat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRefBeliDuplikat.Properties.Appearance.Options.UseFont = True
        Me.cboRefBeliDuplikat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRefBeliDuplikat.Properties.Items.AddRange(New Object() {"1. Boleh Duplikat", "2. Tidak Boleh Duplikat"})
        Me.cboRefBeliDuplikat.Properties.MaxLength = 20
        Me.cboRefBeliDuplikat.Size = New System.Drawing.Size(183, 20)
        Me.cboRefBeliDuplikat.TabIndex = 154
        Me.cboRefBeliDuplikat.TabStop = False
        '
        'LabelControl192
        '
        Me.LabelControl192.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl192.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl192.Appearance.Options.UseFont = True
        Me.LabelControl192.Appearance.Options.UseForeColor = True
        Me.LabelControl192.Appearance.Options.UseTextOptions = True
        Me.LabelControl192.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl192.Location = New System.Drawing.Point(11, 53)
        Me.LabelControl192.Name = "LabelControl192"
        Me.LabelControl192.Size = New System.Drawing.Size(83, 13)
        Me.LabelControl192.TabIndex = 153
        Me.LabelControl192.Text = "Ref. di Pembelian"
        '
        'LabelControl165
        '
        Me.LabelControl165.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl165.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl165.Appearance.Options.UseFont = True
        Me.LabelControl165.Appearance.Options.UseForeColor = True
        Me.LabelControl165.Location = New System.Drawing.Point(171, 9)
        Me.LabelControl165.Name = "LabelControl165"
        Me.LabelControl165.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl165.TabIndex = 134
        Me.LabelControl165.Text = ":"
        '
        'LabelControl166
        '
        Me.LabelControl166.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl166.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl166.Appearance.Options.UseFont = True
        Me.LabelControl166.Appearance.Options.UseForeColor = True
        Me.LabelControl166.Appearance.Options.UseTextOptions = True
        Me.LabelControl166.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl166.Location = New System.Drawing.Point(11, 9)
        Me.LabelControl166.Name = "LabelControl166"
        Me.LabelControl166.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl166.TabIndex = 132
        Me.LabelControl166.Text = "Default Harga Jual"
        '
        'LabelControl171
        '
        Me.LabelControl171.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl171.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl171.Appearance.Options.UseFont = True
        Me.LabelControl171.Appearance.Options.UseForeColor = True
        Me.LabelControl171.Appearance.Options.UseTextOptions = True
        Me.LabelControl171.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl171.Location = New System.Drawing.Point(11, 75)
        Me.LabelControl171.Name = "LabelControl171"
        Me.LabelControl171.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl171.TabIndex = 136
        Me.LabelControl171.Text = "Ref. di Penjualan"
        '
        'cboRefJualDuplikat
        '
        Me.cboRefJualDuplikat.EditValue = "1. Boleh Duplikat"
        Me.cboRefJualDuplikat.Location = New System.Drawing.Point(181, 73)
        Me.cboRefJualDuplikat.Name = "cboRefJualDuplikat"
        Me.cboRefJualDuplikat.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRefJualDuplikat.Properties.Appearance.Options.UseFont = True
        Me.cboRefJualDuplikat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRefJualDuplikat.Properties.Items.AddRange(New Object() {"1. Boleh Duplikat", "2. Tidak Boleh Duplikat"})
        Me.cboRefJualDuplikat.Properties.MaxLength = 20
        Me.cboRefJualDuplikat.Size = New System.Drawing.Size(183, 20)
        Me.cboRefJualDuplikat.TabIndex = 137
        Me.cboRefJualDuplikat.TabStop = False
        '
        'LabelControl149
        '
        Me.LabelControl149.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl149.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl149.Appearance.Options.UseFont = True
        Me.LabelControl149.Appearance.Options.UseForeColor = True
        Me.LabelControl149.Location = New System.Drawing.Point(171, 163)
        Me.LabelControl149.Name = "LabelControl149"
        Me.LabelControl149.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl149.TabIndex = 119
        Me.LabelControl149.Text = ":"
        '
        'LabelControl170
        '
        Me.LabelControl170.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl170.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl170.Appearance.Options.UseFont = True
        Me.LabelControl170.Appearance.Options.UseForeColor = True
        Me.LabelControl170.Location = New System.Drawing.Point(171, 75)
        Me.LabelControl170.Name = "LabelControl170"
        Me.LabelControl170.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl170.TabIndex = 138
    End Sub


End Class
