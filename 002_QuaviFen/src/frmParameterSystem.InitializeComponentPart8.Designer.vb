Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()

        Me.LabelControl170.Text = ":"
        Me.LabelControl150.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl150.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl150.Appearance.Options.UseFont = True
        Me.LabelControl150.Appearance.Options.UseForeColor = True
        Me.LabelControl150.Appearance.Options.UseTextOptions = True
        Me.LabelControl150.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl150.Location = New System.Drawing.Point(11, 163)
        Me.LabelControl150.Name = "LabelControl150"
        Me.LabelControl150.Size = New System.Drawing.Size(156, 13)
        Me.LabelControl150.TabIndex = 117
        Me.LabelControl150.Text = "Tampil Cetak di Faktur Penjualan"
        '
        'LabelControl173
        '
        Me.LabelControl173.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl173.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl173.Appearance.Options.UseFont = True
        Me.LabelControl173.Appearance.Options.UseForeColor = True
        Me.LabelControl173.Appearance.Options.UseTextOptions = True
        Me.LabelControl173.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl173.Location = New System.Drawing.Point(11, 141)
        Me.LabelControl173.Name = "LabelControl173"
        Me.LabelControl173.Size = New System.Drawing.Size(136, 13)
        Me.LabelControl173.TabIndex = 139
        Me.LabelControl173.Text = "Hitung HPP di Grid Penjualan"
        '
        'cboTampilCetakJual
        '
        Me.cboTampilCetakJual.EditValue = "Ya"
        Me.cboTampilCetakJual.Location = New System.Drawing.Point(181, 161)
        Me.cboTampilCetakJual.Name = "cboTampilCetakJual"
        Me.cboTampilCetakJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTampilCetakJual.Properties.Appearance.Options.UseFont = True
        Me.cboTampilCetakJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTampilCetakJual.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboTampilCetakJual.Properties.MaxLength = 20
        Me.cboTampilCetakJual.Size = New System.Drawing.Size(51, 20)
        Me.cboTampilCetakJual.TabIndex = 118
        Me.cboTampilCetakJual.TabStop = False
        '
        'cboHppGridJual
        '
        Me.cboHppGridJual.EditValue = "2. Hitung Tanpa Refund"
        Me.cboHppGridJual.Location = New System.Drawing.Point(181, 139)
        Me.cboHppGridJual.Name = "cboHppGridJual"
        Me.cboHppGridJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHppGridJual.Properties.Appearance.Options.UseFont = True
        Me.cboHppGridJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHppGridJual.Properties.Items.AddRange(New Object() {"1. Hitung Dengan Refund", "2. Hitung Tanpa Refund"})
        Me.cboHppGridJual.Properties.MaxLength = 20
        Me.cboHppGridJual.Size = New System.Drawing.Size(183, 20)
        Me.cboHppGridJual.TabIndex = 140
        Me.cboHppGridJual.TabStop = False
        '
        'LabelControl172
        '
        Me.LabelControl172.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl172.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl172.Appearance.Options.UseFont = True
        Me.LabelControl172.Appearance.Options.UseForeColor = True
        Me.LabelControl172.Location = New System.Drawing.Point(171, 141)
        Me.LabelControl172.Name = "LabelControl172"
        Me.LabelControl172.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl172.TabIndex = 141
        Me.LabelControl172.Text = ":"
        '
        'LabelControl133
        '
        Me.LabelControl133.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl133.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl133.Appearance.Options.UseFont = True
        Me.LabelControl133.Appearance.Options.UseForeColor = True
        Me.LabelControl133.Location = New System.Drawing.Point(171, 31)
        Me.LabelControl133.Name = "LabelControl133"
        Me.LabelControl133.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl133.TabIndex = 100
        Me.LabelControl133.Text = ":"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.PanelControl8)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(942, 279)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Form 2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PanelControl8
        '
        Me.PanelControl8.Controls.Add(Me.LabelControl330)
        Me.PanelControl8.Controls.Add(Me.txtNamaGD_Pusat)
        Me.PanelControl8.Controls.Add(Me.txtGD_Pusat)
        Me.PanelControl8.Controls.Add(Me.LabelControl331)
        Me.PanelControl8.Controls.Add(Me.cboFillSuppPersediaanAkhir)
        Me.PanelControl8.Controls.Add(Me.LabelControl328)
        Me.PanelControl8.Controls.Add(Me.LabelControl329)
        Me.PanelControl8.Controls.Add(Me.cboHideSuppLevelSales)
        Me.PanelControl8.Controls.Add(Me.LabelControl326)
        Me.PanelControl8.Controls.Add(Me.LabelControl327)
        Me.PanelControl8.Controls.Add(Me.txtAutolockHari)
        Me.PanelControl8.Controls.Add(Me.LabelControl117)
        Me.PanelControl8.Controls.Add(Me.LabelControl118)
        Me.PanelControl8.Controls.Add(Me.cboShowPiutangJual)
        Me.PanelControl8.Controls.Add(Me.LabelControl119)
        Me.PanelControl8.Controls.Add(Me.LabelControl189)
        Me.PanelControl8.Controls.Add(Me.LabelControl123)
        Me.PanelControl8.Controls.Add(Me.LabelControl190)
        Me.PanelControl8.Controls.Add(Me.cboHargaBeliAkhir)
        Me.PanelControl8.Controls.Add(Me.cboShowHutangBeli)
        Me.PanelControl8.Controls.Add(Me.LabelControl124)
        Me.PanelControl8.Controls.Add(Me.LabelControl187)
        Me.PanelControl8.Controls.Add(Me.cboHargaTransferGudang)
        Me.PanelControl8.Controls.Add(Me.LabelControl188)
        Me.PanelControl8.Controls.Add(Me.LabelControl134)
        Me.PanelControl8.Controls.Add(Me.LabelControl169)
        Me.PanelControl8.Controls.Add(Me.LabelControl142)
        Me.PanelControl8.Controls.Add(Me.cboRubahHargaTGD)
        Me.PanelControl8.Controls.Add(Me.LabelControl183)
        Me.PanelControl8.Controls.Add(Me.cboAlamatTransferGudang)
        Me.PanelControl8.Controls.Add(Me.LabelControl184)
        Me.PanelControl8.Controls.Add(Me.LabelControl143)
        Me.PanelControl8.Controls.Add(Me.cboTampilSalesman)
        Me.PanelControl8.Controls.Add(Me.LabelControl181)
        Me.PanelControl8.Controls.Add(Me.LabelControl182)
        Me.PanelControl8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl8.Location = New System.Drawing.Point(3, 3)
        Me.PanelControl8.Name = "PanelControl8"
        Me.PanelControl8.Size = New System.Drawing.Size(936, 273)
        Me.PanelControl8.TabIndex = 0
        '
        'cboFillSuppPersediaanAkhir
        '
        Me.cboFillSuppPersediaanAkhir.EditValue = "Ya"
        Me.cboFillSuppPersediaanAkhir.Location = New System.Drawing.Point(371, 229)
        Me.cboFillSuppPersediaanAkhir.Name = "cboFillSuppPersediaanAkhir"
        Me.cboFillSuppPersediaanAkhir.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFillSuppPersediaanAkhir.Properties.Appearance.Options.UseFont = True
        Me.cboFillSuppPersediaanAkhir.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFillSuppPersediaanAkhir.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboFillSuppPersediaanAkhir.Properties.MaxLength = 20
        Me.cboFillSuppPersediaanAkhir.Size = New System.Drawing.Size(51, 20)
        Me.cboFillSuppPersediaanAkhir.TabIndex = 171
        Me.cboFillSuppPersediaanAkhir.TabStop = False
        '
        'LabelControl328
        '
        Me.LabelControl328.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl328.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl328.Appearance.Options.UseFont = True
        Me.LabelControl328.Appearance.Options.UseForeColor = True
        Me.LabelControl328.Location = New System.Drawing.Point(361, 231)
        Me.LabelControl328.Name = "LabelControl328"
        Me.LabelControl328.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl328.TabIndex = 170
        Me.LabelControl328.Text = ":"
        '
        'LabelControl329
        '
        Me.LabelControl329.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl329.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl329.Appearance.Options.UseFont = True
        Me.LabelControl329.Appearance.Options.UseForeColor = True
        Me.LabelControl329.Appearance.Options.UseTextOptions = True
        Me.LabelControl329.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl329.Location = New System.Drawing.Point(11, 232)
        Me.LabelControl329.Name = "LabelControl329"
        Me.LabelControl329.Size = New System.Drawing.Size(345, 13)
        Me.LabelControl329.TabIndex = 169
        Me.LabelControl329.Text = "Jalankan Proses Untuk Isi Nama Supplier yang kosong di Persediaa Akhir"
        '
        'cboHideSuppLevelSales
        '
        Me.cboHideSuppLevelSales.EditValue = "Ya"
        Me.cboHideSuppLevelSales.Location = New System.Drawing.Point(371, 207)
        Me.cboHideSuppLevelSales.Name = "cboHideSuppLevelSales"
        Me.cboHideSuppLevelSales.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHideSuppLevelSales.Properties.Appearance.Options.UseFont = True
        Me.cboHideSuppLevelSales.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHideSuppLevelSales.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboHideSuppLevelSales.Properties.MaxLength = 20
        Me.cboHideSuppLevelSales.Size = New System.Drawing.Size(51, 20)
        Me.cboHideSuppLevelSales.TabIndex = 168
        Me.cboHideSuppLevelSales.TabStop = False
        '
        'LabelControl326
        '
        Me.LabelControl326.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl326.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl326.Appearance.Options.UseFont = True
        Me.LabelControl326.Appearance.Options.UseForeColor = True
        Me.LabelControl326.Location = New System.Drawing.Point(361, 209)
        Me.LabelControl326.Name = "LabelControl326"
        Me.LabelControl326.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl326.TabIndex = 167
        Me.LabelControl326.Text = ":"
        '
        'LabelControl327
        '
        Me.LabelControl327.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl327.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl327.Appearance.Options.UseFont = True
        Me.LabelControl327.Appearance.Options.UseForeColor = True
        Me.LabelControl327.Appearance.Options.UseTextOptions = True
        Me.LabelControl327.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl327.Location = New System.Drawing.Point(11, 210)
        Me.LabelControl327.Name = "LabelControl327"
        Me.LabelControl327.Size = New System.Drawing.Size(303, 13)
        Me.LabelControl327.TabIndex = 166
        Me.LabelControl327.Text = "Hide Kolom Supplier/Pelanggan di Historis SN untuk Level SALES"
        '
        'txtAutolockHari
        '
        Me.txtAutolockHari.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtAutolockHari.Location = New System.Drawing.Point(189, 8)
        Me.txtAutolockHari.Name = "txtAutolockHari"
        Me.txtAutolockHari.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAutolockHari.Properties.Appearance.Options.UseFont = True
        Me.txtAutolockHari.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtAutolockHari.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtAutolockHari.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtAutolockHari.Properties.MaxLength = 20
        Me.txtAutolockHari.Properties.NullText = "0"
        Me.txtAutolockHari.Size = New System.Drawing.Size(51, 20)
        Me.txtAutolockHari.TabIndex = 88
        '
        'LabelControl117
        '
        Me.LabelControl117.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl117.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl117.Appearance.Options.UseFont = True
        Me.LabelControl117.Appearance.Options.UseForeColor = True
        Me.LabelControl117.Location = New System.Drawing.Point(179, 10)
        Me.LabelControl117.Name = "LabelControl117"
        Me.LabelControl117.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl117.TabIndex = 91
        Me.LabelControl117.Text = ":"
        '
        'LabelControl118
        '
        Me.LabelControl118.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl118.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl118.Appearance.Options.UseFont = True
        Me.LabelControl118.Appearance.Options.UseForeColor = True
        Me.LabelControl118.Location = New System.Drawing.Point(246, 10)
        Me.LabelControl118.Name = "LabelControl118"
        Me.LabelControl118.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl118.TabIndex = 90
        Me.LabelControl118.Text = "hari yang lalu"
        '
        'cboShowPiutangJual
        '
        Me.cboShowPiutangJual.EditValue = "Ya"
        Me.cboShowPiutangJual.Location = New System.Drawing.Point(189, 186)
        Me.cboShowPiutangJual.Name = "cboShowPiutangJual"
        Me.cboShowPiutangJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboShowPiutangJual.Properties.Appearance.Options.UseFont = True
        Me.cboShowPiutangJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboShowPiutangJual.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboShowPiutangJual.Properties.MaxLength = 20
        Me.cboShowPiutangJual.Size = New System.Drawing.Size(51, 20)
        Me.cboShowPiutangJual.TabIndex = 165
        Me.cboShowPiutangJual.TabStop = False
        '
        'LabelControl119
        '
        Me.LabelControl119.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl119.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl119.Appearance.Options.UseFont = True
        Me.LabelControl119.Appearance.Options.UseForeColor = True
        Me.LabelControl119.Location = New System.Drawing.Point(11, 11)
        Me.LabelControl119.Name = "LabelControl119"
        Me.LabelControl119.Size = New System.Drawing.Size(89, 13)
        Me.LabelControl119.TabIndex = 89
        Me.LabelControl119.Text = "Autolock Transaksi"
        '
        'LabelControl189
        '
        Me.LabelControl189.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl189.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl189.Appearance.Options.UseFont = True
        Me.LabelControl189.Appearance.Options.UseForeColor = True
        Me.LabelControl189.Location = New System.Drawing.Point(179, 188)
        Me.LabelControl189.Name = "LabelControl189"
        Me.LabelControl189.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl189.TabIndex = 164
        Me.LabelControl189.Text = ":"
        '
        'LabelControl123
        '
        Me.LabelControl123.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl123.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl123.Appearance.Options.UseFont = True
        Me.LabelControl123.Appearance.Options.UseForeColor = True
        Me.LabelControl123.Appearance.Options.UseTextOptions = True
        Me.LabelControl123.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl123.Location = New System.Drawing.Point(11, 33)
        Me.LabelControl123.Name = "LabelControl123"
        Me.LabelControl123.Size = New System.Drawing.Size(131, 13)
        Me.LabelControl123.TabIndex = 96
        Me.LabelControl123.Text = "Default Harga Beli Terakhir "
        '
        'LabelControl190
        '
        Me.LabelControl190.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl190.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl190.Appearance.Options.UseFont = True
        Me.LabelControl190.Appearance.Options.UseForeColor = True
        Me.LabelControl190.Appearance.Options.UseTextOptions = True
        Me.LabelControl190.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl190.Location = New System.Drawing.Point(11, 188)
        Me.LabelControl190.Name = "LabelControl190"
        Me.LabelControl190.Size = New System.Drawing.Size(161, 13)
        Me.LabelControl190.TabIndex = 163
        Me.LabelControl190.Text = "Show Historis Piutang dipenjualan"
        '
        'cboHargaBeliAkhir
        '
        Me.cboHargaBeliAkhir.EditValue = "Tidak"
        Me.cboHargaBeliAkhir.Location = New System.Drawing.Point(189, 30)
        Me.cboHargaBeliAkhir.Name = "cboHargaBeliAkhir"
        Me.cboHargaBeliAkhir.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHargaBeliAkhir.Properties.Appearance.Options.UseFont = True
        Me.cboHargaBeliAkhir.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHargaBeliAkhir.Properties.Items.AddRange(New Object() {"Tidak", "Ya"})
        Me.cboHargaBeliAkhir.Properties.MaxLength = 20
        Me.cboHargaBeliAkhir.Size = New System.Drawing.Size(51, 20)
        Me.cboHargaBeliAkhir.TabIndex = 97
        Me.cboHargaBeliAkhir.TabStop = False
        '
        'cboShowHutangBeli
        '
        Me.cboShowHutangBeli.EditValue = "Ya"
        Me.cboShowHutangBeli.Location = New System.Drawing.Point(189, 164)
        Me.cboShowHutangBeli.Name = "cboShowHutangBeli"
        Me.cboShowHutangBeli.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboShowHutangBeli.Properties.Appearance.Options.UseFont = True
        Me.cboShowHutangBeli.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboShowHutangBeli.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboShowHutangBeli.Properties.MaxLength = 20
        Me.cboShowHutangBeli.Size = New System.Drawing.Size(51, 20)
        Me.cboShowHutangBeli.TabIndex = 162
        Me.cboShowHutangBeli.TabStop = False
        '
        'LabelControl124
        '
        Me.LabelControl124.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl124.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl124.Appearance.Options.UseFont = True
        Me.LabelControl124.Appearance.Options.UseForeColor = True
        Me.LabelControl124.Appearance.Options.UseTextOptions = True
        Me.LabelControl124.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl124.Location = New System.Drawing.Point(11, 55)
        Me.LabelControl124.Name = "LabelControl124"
        Me.LabelControl124.Size = New System.Drawing.Size(157, 13)
        Me.LabelControl124.TabIndex = 98
        Me.LabelControl124.Text = "Tampil Harga di Transfer Gudang"
        '
        'LabelControl187
        '
        Me.LabelControl187.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl187.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl187.Appearance.Options.UseFont = True
        Me.LabelControl187.Appearance.Options.UseForeColor = True
        Me.LabelControl187.Location = New System.Drawing.Point(179, 166)
        Me.LabelControl187.Name = "LabelControl187"
        Me.LabelControl187.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl187.TabIndex = 161
        Me.LabelControl187.Text = ":"
        '
        'cboHargaTransferGudang
        '
        Me.cboHargaTransferGudang.EditValue = "Tidak"
        Me.cboHargaTransferGudang.Location = New System.Drawing.Point(189, 52)
        Me.cboHargaTransferGudang.Name = "cboHargaTransferGudang"
        Me.cboHargaTransferGudang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHargaTransferGudang.Properties.Appearance.Options.UseFont = True
        Me.cboHargaTransferGudang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHargaTransferGudang.Properties.Items.AddRange(New Object() {"Tidak", "Ya"})
        Me.cboHargaTransferGudang.Properties.MaxLength = 20
        Me.cboHargaTransferGudang.Size = New System.Drawing.Size(51, 20)
        Me.cboHargaTransferGudang.TabIndex = 99
        Me.cboHargaTransferGudang.TabStop = False
        '
        'LabelControl188
        '
        Me.LabelControl188.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl188.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl188.Appearance.Options.UseFont = True
        Me.LabelControl188.Appearance.Options.UseForeColor = True
        Me.LabelControl188.Appearance.Options.UseTextOptions = True
        Me.LabelControl188.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl188.Location = New System.Drawing.Point(11, 166)
        Me.LabelControl188.Name = "LabelControl188"
        Me.LabelControl188.Size = New System.Drawing.Size(161, 13)
        Me.LabelControl188.TabIndex = 160
        Me.LabelControl188.Text = "Show Historis Hutang dipembelian"
        '
        'LabelControl134
        '
        Me.LabelControl134.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl134.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl134.Appearance.Options.UseFont = True
        Me.LabelControl134.Appearance.Options.UseForeColor = True
        Me.LabelControl134.Location = New System.Drawing.Point(179, 32)
        Me.LabelControl134.Name = "LabelControl134"
        Me.LabelControl134.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl134.TabIndex = 101
        Me.LabelControl134.Text = ":"
        '
        'LabelControl169
        '
        Me.LabelControl169.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl169.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl169.Appearance.Options.UseFont = True
        Me.LabelControl169.Appearance.Options.UseForeColor = True
        Me.LabelControl169.Location = New System.Drawing.Point(179, 55)
        Me.LabelControl169.Name = "LabelControl169"
        Me.LabelControl169.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl169.TabIndex = 159
        Me.LabelControl169.Text = ":"
        '
        'LabelControl142
        '
        Me.LabelControl142.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl142.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl142.Appearance.Options.UseFont = True
        Me.LabelControl142.Appearance.Options.UseForeColor = True
        Me.LabelControl142.Appearance.Options.UseTextOptions = True
        Me.LabelControl142.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl142.Location = New System.Drawing.Point(11, 122)
        Me.LabelControl142.Name = "LabelControl142"
        Me.LabelControl142.Size = New System.Drawing.Size(117, 13)
        Me.LabelControl142.TabIndex = 110
        Me.LabelControl142.Text = "Alamat Transfer Gudang"
        '
        'cboRubahHargaTGD
        '
        Me.cboRubahHargaTGD.EditValue = "Tidak Boleh"
        Me.cboRubahHargaTGD.Location = New System.Drawing.Point(189, 74)
        Me.cboRubahHargaTGD.Name = "cboRubahHargaTGD"
        Me.cboRubahHargaTGD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRubahHargaTGD.Properties.Appearance.Options.UseFont = True
        Me.cboRubahHargaTGD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRubahHargaTGD.Properties.Items.AddRange(New Object() {"Boleh", "Tidak Boleh"})
        Me.cboRubahHargaTGD.Properties.MaxLength = 20
        Me.cboRubahHargaTGD.Size = New System.Drawing.Size(77, 20)
        Me.cboRubahHargaTGD.TabIndex = 158
        Me.cboRubahHargaTGD.TabStop = False
        '
        'LabelControl183
        '
        Me.LabelControl183.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl183.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl183.Appearance.Options.UseFont = True
        Me.LabelControl183.Appearance.Options.UseForeColor = True
        Me.LabelControl183.Location = New System.Drawing.Point(179, 76)
        Me.LabelControl183.Name = "LabelControl183"
        Me.LabelControl183.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl183.TabIndex = 157
        Me.LabelControl183.Text = ":"
        '
        'cboAlamatTransferGudang
        '
        Me.cboAlamatTransferGudang.EditValue = "Dari Perusahaan"
        Me.cboAlamatTransferGudang.Location = New System.Drawing.Point(189, 120)
        Me.cboAlamatTransferGudang.Name = "cboAlamatTransferGudang"
        Me.cboAlamatTransferGudang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAlamatTransferGudang.Properties.Appearance.Options.UseFont = True
        Me.cboAlamatTransferGudang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAlamatTransferGudang.Properties.Items.AddRange(New Object() {"Dari Perusahaan", "Dari Gudang Asal"})
        Me.cboAlamatTransferGudang.Properties.MaxLength = 20
        Me.cboAlamatTransferGudang.Size = New System.Drawing.Size(119, 20)
        Me.cboAlamatTransferGudang.TabIndex = 111
        Me.cboAlamatTransferGudang.TabStop = False
        '
        'LabelControl184
        '
        Me.LabelControl184.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl184.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl184.Appearance.Options.UseFont = True
        Me.LabelControl184.Appearance.Options.UseForeColor = True
        Me.LabelControl184.Appearance.Options.UseTextOptions = True
        Me.LabelControl184.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl184.Location = New System.Drawing.Point(11, 76)
        Me.LabelControl184.Name = "LabelControl184"
        Me.LabelControl184.Size = New System.Drawing.Size(139, 13)
        Me.LabelControl184.TabIndex = 156
        Me.LabelControl184.Text = "Rubah Harga di Transfer GD."
        '
        'LabelControl143
        '
        Me.LabelControl143.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl143.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl143.Appearance.Options.UseFont = True
        Me.LabelControl143.Appearance.Options.UseForeColor = True
        Me.LabelControl143.Location = New System.Drawing.Point(179, 122)
        Me.LabelControl143.Name = "LabelControl143"
        Me.LabelControl143.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl143.TabIndex = 112
        Me.LabelControl143.Text = ":"
        '
        'cboTampilSalesman
        '
        Me.cboTampilSalesman.EditValue = "Ya"
        Me.cboTampilSalesman.Location = New System.Drawing.Point(189, 142)
        Me.cboTampilSalesman.Name = "cboTampilSalesman"
        Me.cboTampilSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTampilSalesman.Properties.Appearance.Options.UseFont = True
        Me.cboTampilSalesman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTampilSalesman.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboTampilSalesman.Properties.MaxLength = 20
        Me.cboTampilSalesman.Size = New System.Drawing.Size(51, 20)
        Me.cboTampilSalesman.TabIndex = 155
        Me.cboTampilSalesman.TabStop = False
        '
        'LabelControl181
        '
        Me.LabelControl181.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl181.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl181.Appearance.Options.UseFont = True
        Me.LabelControl181.Appearance.Options.UseForeColor = True
        Me.LabelControl181.Location = New System.Drawing.Point(179, 144)
        Me.LabelControl181.Name = "LabelControl181"
        Me.LabelControl181.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl181.TabIndex = 154
        Me.LabelControl181.Text = ":"
        '
        'LabelControl182
        '
        Me.LabelControl182.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl182.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl182.Appearance.Options.UseFont = True
        Me.LabelControl182.Appearance.Options.UseForeColor = True
        Me.LabelControl182.Appearance.Options.UseTextOptions = True
        Me.LabelControl182.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl182.Location = New System.Drawing.Point(11, 144)
        Me.LabelControl182.Name = "LabelControl182"
        Me.LabelControl182.Size = New System.Drawing.Size(147, 13)
        Me.LabelControl182.TabIndex = 153
        Me.LabelControl182.Text = "Tampilkan Salesman di Printout"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.PanelControl9)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(942, 279)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Form 3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'PanelControl9
        '
        Me.PanelControl9.Controls.Add(Me.cboInfoIMEITransaksi)
        Me.PanelControl9.Controls.Add(Me.LabelControl322)
        Me.PanelControl9.Controls.Add(Me.LabelControl323)
        Me.PanelControl9.Controls.Add(Me.GroupControl24)
        Me.PanelControl9.Controls.Add(Me.cboTombolLayar)
        Me.PanelControl9.Controls.Add(Me.LabelControl262)
        Me.PanelControl9.Controls.Add(Me.LabelControl263)
        Me.PanelControl9.Controls.Add(Me.cboFormSNJual)
        Me.PanelControl9.Controls.Add(Me.LabelControl260)
        Me.PanelControl9.Controls.Add(Me.LabelControl261)
        Me.PanelControl9.Controls.Add(Me.txtPPnPenjualanRetail)
        Me.PanelControl9.Controls.Add(Me.LabelControl221)
        Me.PanelControl9.Controls.Add(Me.LabelControl222)
        Me.PanelControl9.Controls.Add(Me.cboHppRefundLR)
        Me.PanelControl9.Controls.Add(Me.LabelControl174)
        Me.PanelControl9.Controls.Add(Me.LabelControl223)
        Me.PanelControl9.Controls.Add(Me.LabelControl175)
        Me.PanelControl9.Controls.Add(Me.txtPPnPenjualan)
        Me.PanelControl9.Controls.Add(Me.LabelControl218)
        Me.PanelControl9.Controls.Add(Me.LabelControl219)
        Me.PanelControl9.Controls.Add(Me.LabelControl220)
        Me.PanelControl9.Controls.Add(Me.txtPPnPembelian)
        Me.PanelControl9.Controls.Add(Me.LabelControl215)
        Me.PanelControl9.Controls.Add(Me.LabelControl216)
        Me.PanelControl9.Controls.Add(Me.LabelControl217)
        Me.PanelControl9.Controls.Add(Me.cboDefaultPPn)
        Me.PanelControl9.Controls.Add(Me.LabelControl213)
        Me.PanelControl9.Controls.Add(Me.LabelControl214)
        Me.PanelControl9.Controls.Add(Me.cboTampilanPrompt)
        Me.PanelControl9.Controls.Add(Me.LabelControl211)
        Me.PanelControl9.Controls.Add(Me.LabelControl212)
        Me.PanelControl9.Controls.Add(Me.cboPesanBackupDB)
        Me.PanelControl9.Controls.Add(Me.LabelControl204)
        Me.PanelControl9.Controls.Add(Me.LabelControl205)
        Me.PanelControl9.Controls.Add(Me.cboNotaJualLogo)
        Me.PanelControl9.Controls.Add(Me.LabelControl202)
        Me.PanelControl9.Controls.Add(Me.LabelControl203)
        Me.PanelControl9.Controls.Add(Me.txtPersenTotalLR)
        Me.PanelControl9.Controls.Add(Me.LabelControl176)
        Me.PanelControl9.Controls.Add(Me.LabelControl177)
        Me.PanelControl9.Controls.Add(Me.LabelControl178)
        Me.PanelControl9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl9.Location = New System.Drawing.Point(3, 3)
        Me.PanelControl9.Name = "PanelControl9"
        Me.PanelControl9.Size = New System.Drawing.Size(936, 273)
        Me.PanelControl9.TabIndex = 0
        '
        'cboInfoIMEITransaksi
        '
        Me.cboInfoIMEITransaksi.EditValue = "Tidak"
        Me.cboInfoIMEITransaksi.Location = New System.Drawing.Point(231, 248)
        Me.cboInfoIMEITransaksi.Name = "cboInfoIMEITransaksi"
        Me.cboInfoIMEITransaksi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInfoIMEITransaksi.Properties.Appearance.Options.UseFont = True
        Me.cboInfoIMEITransaksi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboInfoIMEITransaksi.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboInfoIMEITransaksi.Properties.MaxLength = 20
        Me.cboInfoIMEITransaksi.Size = New System.Drawing.Size(51, 20)
        Me.cboInfoIMEITransaksi.TabIndex = 211
        Me.cboInfoIMEITransaksi.TabStop = False
        '
        'LabelControl322
        '
        Me.LabelControl322.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl322.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl322.Appearance.Options.UseFont = True
        Me.LabelControl322.Appearance.Options.UseForeColor = True
        Me.LabelControl322.Appearance.Options.UseTextOptions = True
        Me.LabelControl322.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl322.Location = New System.Drawing.Point(7, 250)
        Me.LabelControl322.Name = "LabelControl322"
        Me.LabelControl322.Size = New System.Drawing.Size(154, 13)
        Me.LabelControl322.TabIndex = 209
        Me.LabelControl322.Text = "Tampilkan Info IMEI di Transaksi"
        '
        'LabelControl323
        '
        Me.LabelControl323.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl323.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl323.Appearance.Options.UseFont = True
        Me.LabelControl323.Appearance.Options.UseForeColor = True
        Me.LabelControl323.Location = New System.Drawing.Point(221, 250)
        Me.LabelControl323.Name = "LabelControl323"
        Me.LabelControl323.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl323.TabIndex = 210
        Me.LabelControl323.Text = ":"
        '
        'GroupControl24
        '
        Me.GroupControl24.Controls.Add(Me.LabelControl324)
        Me.GroupControl24.Controls.Add(Me.LabelControl325)
        Me.GroupControl24.Controls.Add(Me.cboHPPPenjualan)
        Me.GroupControl24.Controls.Add(Me.LabelControl284)
        Me.GroupControl24.Controls.Add(Me.cboSkemaDiscLain2)
        Me.GroupControl24.Controls.Add(Me.LabelControl283)
        Me.GroupControl24.Controls.Add(Me.LabelControl289)
        Me.GroupControl24.Controls.Add(Me.cboHPP_LR_OngkosLain2)
        Me.GroupControl24.Controls.Add(Me.LabelControl290)
        Me.GroupControl24.Controls.Add(Me.LabelControl286)
        Me.GroupControl24.Controls.Add(Me.cboJUAL_LR_OngkosLain2)
        Me.GroupControl24.Controls.Add(Me.LabelControl285)
        Me.GroupControl24.Location = New System.Drawing.Point(485, 6)
        Me.GroupControl24.Name = "GroupControl24"
        Me.GroupControl24.Size = New System.Drawing.Size(444, 129)
        Me.GroupControl24.TabIndex = 208
        Me.GroupControl24.Text = "Hitung Ulang HPP Penjualan"
        '
        'LabelControl324
        '
        Me.LabelControl324.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl324.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl324.Appearance.Options.UseFont = True
        Me.LabelControl324.Appearance.Options.UseForeColor = True
        Me.LabelControl324.Appearance.Options.UseTextOptions = True
        Me.LabelControl324.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl324.Location = New System.Drawing.Point(12, 101)
        Me.LabelControl324.Name = "LabelControl324"
        Me.LabelControl324.Size = New System.Drawing.Size(168, 13)
        Me.LabelControl324.TabIndex = 208
        Me.LabelControl324.Text = "Proses Hitung Ulang HPP Penjualan"
        '
    End Sub

End Class
