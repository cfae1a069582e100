Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        '
        'LabelControl325
        '
        Me.LabelControl325.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl325.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl325.Appearance.Options.UseFont = True
        Me.LabelControl325.Appearance.Options.UseForeColor = True
        Me.LabelControl325.Location = New System.Drawing.Point(205, 100)
        Me.LabelControl325.Name = "LabelControl325"
        Me.LabelControl325.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl325.TabIndex = 209
        Me.LabelControl325.Text = ":"
        '
        'cboHPPPenjualan
        '
        Me.cboHPPPenjualan.EditValue = "1. Hanya Persediaan Awal,Pembelian."
        Me.cboHPPPenjualan.Location = New System.Drawing.Point(215, 98)
        Me.cboHPPPenjualan.Name = "cboHPPPenjualan"
        Me.cboHPPPenjualan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHPPPenjualan.Properties.Appearance.Options.UseFont = True
        Me.cboHPPPenjualan.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHPPPenjualan.Properties.Items.AddRange(New Object() {"1. Hanya Persediaan Awal,Pembelian.", "2. SEMUA"})
        Me.cboHPPPenjualan.Properties.MaxLength = 20
        Me.cboHPPPenjualan.Size = New System.Drawing.Size(217, 20)
        Me.cboHPPPenjualan.TabIndex = 210
        Me.cboHPPPenjualan.TabStop = False
        '
        'LabelControl284
        '
        Me.LabelControl284.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl284.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl284.Appearance.Options.UseFont = True
        Me.LabelControl284.Appearance.Options.UseForeColor = True
        Me.LabelControl284.Appearance.Options.UseTextOptions = True
        Me.LabelControl284.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl284.Location = New System.Drawing.Point(12, 32)
        Me.LabelControl284.Name = "LabelControl284"
        Me.LabelControl284.Size = New System.Drawing.Size(222, 13)
        Me.LabelControl284.TabIndex = 199
        Me.LabelControl284.Text = "HPP Laba/Rugi dengan Disc,Ongkos,PPn,Lain2"
        '
        'cboSkemaDiscLain2
        '
        Me.cboSkemaDiscLain2.EditValue = "1. Bagi Rata ke masing2 QTY"
        Me.cboSkemaDiscLain2.Location = New System.Drawing.Point(271, 75)
        Me.cboSkemaDiscLain2.Name = "cboSkemaDiscLain2"
        Me.cboSkemaDiscLain2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSkemaDiscLain2.Properties.Appearance.Options.UseFont = True
        Me.cboSkemaDiscLain2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSkemaDiscLain2.Properties.Items.AddRange(New Object() {"1. Bagi Rata ke masing2 QTY", "2. Kenakan ke Harga Barang"})
        Me.cboSkemaDiscLain2.Properties.MaxLength = 20
        Me.cboSkemaDiscLain2.Size = New System.Drawing.Size(161, 20)
        Me.cboSkemaDiscLain2.TabIndex = 207
        Me.cboSkemaDiscLain2.TabStop = False
        '
        'LabelControl283
        '
        Me.LabelControl283.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl283.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl283.Appearance.Options.UseFont = True
        Me.LabelControl283.Appearance.Options.UseForeColor = True
        Me.LabelControl283.Location = New System.Drawing.Point(305, 31)
        Me.LabelControl283.Name = "LabelControl283"
        Me.LabelControl283.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl283.TabIndex = 200
        Me.LabelControl283.Text = ":"
        '
        'LabelControl289
        '
        Me.LabelControl289.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl289.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl289.Appearance.Options.UseFont = True
        Me.LabelControl289.Appearance.Options.UseForeColor = True
        Me.LabelControl289.Location = New System.Drawing.Point(261, 77)
        Me.LabelControl289.Name = "LabelControl289"
        Me.LabelControl289.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl289.TabIndex = 206
        Me.LabelControl289.Text = ":"
        '
        'cboHPP_LR_OngkosLain2
        '
        Me.cboHPP_LR_OngkosLain2.EditValue = "Ya"
        Me.cboHPP_LR_OngkosLain2.Location = New System.Drawing.Point(315, 29)
        Me.cboHPP_LR_OngkosLain2.Name = "cboHPP_LR_OngkosLain2"
        Me.cboHPP_LR_OngkosLain2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHPP_LR_OngkosLain2.Properties.Appearance.Options.UseFont = True
        Me.cboHPP_LR_OngkosLain2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHPP_LR_OngkosLain2.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboHPP_LR_OngkosLain2.Properties.MaxLength = 20
        Me.cboHPP_LR_OngkosLain2.Size = New System.Drawing.Size(51, 20)
        Me.cboHPP_LR_OngkosLain2.TabIndex = 201
        Me.cboHPP_LR_OngkosLain2.TabStop = False
        '
        'LabelControl290
        '
        Me.LabelControl290.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl290.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl290.Appearance.Options.UseFont = True
        Me.LabelControl290.Appearance.Options.UseForeColor = True
        Me.LabelControl290.Appearance.Options.UseTextOptions = True
        Me.LabelControl290.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl290.Location = New System.Drawing.Point(12, 77)
        Me.LabelControl290.Name = "LabelControl290"
        Me.LabelControl290.Size = New System.Drawing.Size(240, 13)
        Me.LabelControl290.TabIndex = 205
        Me.LabelControl290.Text = "Skema Perhitungan Persen Diskon dan Persen PPn"
        '
        'LabelControl286
        '
        Me.LabelControl286.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl286.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl286.Appearance.Options.UseFont = True
        Me.LabelControl286.Appearance.Options.UseForeColor = True
        Me.LabelControl286.Appearance.Options.UseTextOptions = True
        Me.LabelControl286.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl286.Location = New System.Drawing.Point(12, 54)
        Me.LabelControl286.Name = "LabelControl286"
        Me.LabelControl286.Size = New System.Drawing.Size(283, 13)
        Me.LabelControl286.TabIndex = 202
        Me.LabelControl286.Text = "Nilai Penjualan di Laba/Rugi dengan Disc,Ongkos,PPn,Lain2"
        '
        'cboJUAL_LR_OngkosLain2
        '
        Me.cboJUAL_LR_OngkosLain2.EditValue = "Ya"
        Me.cboJUAL_LR_OngkosLain2.Location = New System.Drawing.Point(315, 52)
        Me.cboJUAL_LR_OngkosLain2.Name = "cboJUAL_LR_OngkosLain2"
        Me.cboJUAL_LR_OngkosLain2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboJUAL_LR_OngkosLain2.Properties.Appearance.Options.UseFont = True
        Me.cboJUAL_LR_OngkosLain2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboJUAL_LR_OngkosLain2.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboJUAL_LR_OngkosLain2.Properties.MaxLength = 20
        Me.cboJUAL_LR_OngkosLain2.Size = New System.Drawing.Size(51, 20)
        Me.cboJUAL_LR_OngkosLain2.TabIndex = 204
        Me.cboJUAL_LR_OngkosLain2.TabStop = False
        '
        'LabelControl285
        '
        Me.LabelControl285.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl285.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl285.Appearance.Options.UseFont = True
        Me.LabelControl285.Appearance.Options.UseForeColor = True
        Me.LabelControl285.Location = New System.Drawing.Point(305, 54)
        Me.LabelControl285.Name = "LabelControl285"
        Me.LabelControl285.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl285.TabIndex = 203
        Me.LabelControl285.Text = ":"
        '
        'cboTombolLayar
        '
        Me.cboTombolLayar.EditValue = "Tidak"
        Me.cboTombolLayar.Location = New System.Drawing.Point(231, 225)
        Me.cboTombolLayar.Name = "cboTombolLayar"
        Me.cboTombolLayar.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTombolLayar.Properties.Appearance.Options.UseFont = True
        Me.cboTombolLayar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTombolLayar.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboTombolLayar.Properties.MaxLength = 20
        Me.cboTombolLayar.Size = New System.Drawing.Size(51, 20)
        Me.cboTombolLayar.TabIndex = 198
        Me.cboTombolLayar.TabStop = False
        '
        'LabelControl262
        '
        Me.LabelControl262.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl262.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl262.Appearance.Options.UseFont = True
        Me.LabelControl262.Appearance.Options.UseForeColor = True
        Me.LabelControl262.Appearance.Options.UseTextOptions = True
        Me.LabelControl262.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl262.Location = New System.Drawing.Point(7, 227)
        Me.LabelControl262.Name = "LabelControl262"
        Me.LabelControl262.Size = New System.Drawing.Size(159, 13)
        Me.LabelControl262.TabIndex = 196
        Me.LabelControl262.Text = "Kunci Tombol 'Layar' waktu Cetak"
        '
        'LabelControl263
        '
        Me.LabelControl263.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl263.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl263.Appearance.Options.UseFont = True
        Me.LabelControl263.Appearance.Options.UseForeColor = True
        Me.LabelControl263.Location = New System.Drawing.Point(221, 227)
        Me.LabelControl263.Name = "LabelControl263"
        Me.LabelControl263.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl263.TabIndex = 197
        Me.LabelControl263.Text = ":"
        '
        'cboFormSNJual
        '
        Me.cboFormSNJual.EditValue = "Versi Lama"
        Me.cboFormSNJual.Location = New System.Drawing.Point(231, 203)
        Me.cboFormSNJual.Name = "cboFormSNJual"
        Me.cboFormSNJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFormSNJual.Properties.Appearance.Options.UseFont = True
        Me.cboFormSNJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFormSNJual.Properties.Items.AddRange(New Object() {"Versi Lama", "Versi Baru"})
        Me.cboFormSNJual.Properties.MaxLength = 20
        Me.cboFormSNJual.Size = New System.Drawing.Size(77, 20)
        Me.cboFormSNJual.TabIndex = 195
        Me.cboFormSNJual.TabStop = False
        '
        'LabelControl260
        '
        Me.LabelControl260.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl260.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl260.Appearance.Options.UseFont = True
        Me.LabelControl260.Appearance.Options.UseForeColor = True
        Me.LabelControl260.Appearance.Options.UseTextOptions = True
        Me.LabelControl260.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl260.Location = New System.Drawing.Point(7, 205)
        Me.LabelControl260.Name = "LabelControl260"
        Me.LabelControl260.Size = New System.Drawing.Size(128, 13)
        Me.LabelControl260.TabIndex = 193
        Me.LabelControl260.Text = "Form Input IMEI Penjualan"
        '
        'LabelControl261
        '
        Me.LabelControl261.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl261.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl261.Appearance.Options.UseFont = True
        Me.LabelControl261.Appearance.Options.UseForeColor = True
        Me.LabelControl261.Location = New System.Drawing.Point(221, 205)
        Me.LabelControl261.Name = "LabelControl261"
        Me.LabelControl261.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl261.TabIndex = 194
        Me.LabelControl261.Text = ":"
        '
        'txtPPnPenjualanRetail
        '
        Me.txtPPnPenjualanRetail.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPPnPenjualanRetail.Location = New System.Drawing.Point(397, 181)
        Me.txtPPnPenjualanRetail.Name = "txtPPnPenjualanRetail"
        Me.txtPPnPenjualanRetail.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPPnPenjualanRetail.Properties.Appearance.Options.UseFont = True
        Me.txtPPnPenjualanRetail.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtPPnPenjualanRetail.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPPnPenjualanRetail.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPPnPenjualanRetail.Properties.MaxLength = 20
        Me.txtPPnPenjualanRetail.Properties.NullText = "0"
        Me.txtPPnPenjualanRetail.Properties.ReadOnly = True
        Me.txtPPnPenjualanRetail.Size = New System.Drawing.Size(51, 20)
        Me.txtPPnPenjualanRetail.TabIndex = 189
        '
        'LabelControl221
        '
        Me.LabelControl221.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl221.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl221.Appearance.Options.UseFont = True
        Me.LabelControl221.Appearance.Options.UseForeColor = True
        Me.LabelControl221.Location = New System.Drawing.Point(231, 183)
        Me.LabelControl221.Name = "LabelControl221"
        Me.LabelControl221.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl221.TabIndex = 190
        Me.LabelControl221.Text = "Penjualan Retail"
        '
        'LabelControl222
        '
        Me.LabelControl222.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl222.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl222.Appearance.Options.UseFont = True
        Me.LabelControl222.Appearance.Options.UseForeColor = True
        Me.LabelControl222.Location = New System.Drawing.Point(453, 171)
        Me.LabelControl222.Name = "LabelControl222"
        Me.LabelControl222.Size = New System.Drawing.Size(11, 13)
        Me.LabelControl222.TabIndex = 191
        Me.LabelControl222.Text = "%"
        '
        'cboHppRefundLR
        '
        Me.cboHppRefundLR.EditValue = "Ya"
        Me.cboHppRefundLR.Location = New System.Drawing.Point(231, 27)
        Me.cboHppRefundLR.Name = "cboHppRefundLR"
        Me.cboHppRefundLR.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHppRefundLR.Properties.Appearance.Options.UseFont = True
        Me.cboHppRefundLR.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHppRefundLR.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboHppRefundLR.Properties.MaxLength = 20
        Me.cboHppRefundLR.Size = New System.Drawing.Size(51, 20)
        Me.cboHppRefundLR.TabIndex = 145
        Me.cboHppRefundLR.TabStop = False
        '
        'LabelControl174
        '
        Me.LabelControl174.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl174.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl174.Appearance.Options.UseFont = True
        Me.LabelControl174.Appearance.Options.UseForeColor = True
        Me.LabelControl174.Location = New System.Drawing.Point(221, 29)
        Me.LabelControl174.Name = "LabelControl174"
        Me.LabelControl174.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl174.TabIndex = 144
        Me.LabelControl174.Text = ":"
        '
        'LabelControl223
        '
        Me.LabelControl223.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl223.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl223.Appearance.Options.UseFont = True
        Me.LabelControl223.Appearance.Options.UseForeColor = True
        Me.LabelControl223.Location = New System.Drawing.Point(387, 183)
        Me.LabelControl223.Name = "LabelControl223"
        Me.LabelControl223.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl223.TabIndex = 192
        Me.LabelControl223.Text = ":"
        '
        'LabelControl175
        '
        Me.LabelControl175.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl175.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl175.Appearance.Options.UseFont = True
        Me.LabelControl175.Appearance.Options.UseForeColor = True
        Me.LabelControl175.Appearance.Options.UseTextOptions = True
        Me.LabelControl175.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl175.Location = New System.Drawing.Point(7, 29)
        Me.LabelControl175.Name = "LabelControl175"
        Me.LabelControl175.Size = New System.Drawing.Size(147, 13)
        Me.LabelControl175.TabIndex = 142
        Me.LabelControl175.Text = "HPP Laba/Rugi dengan Refund"
        '
        'txtPPnPenjualan
        '
        Me.txtPPnPenjualan.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPPnPenjualan.Location = New System.Drawing.Point(397, 159)
        Me.txtPPnPenjualan.Name = "txtPPnPenjualan"
        Me.txtPPnPenjualan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPPnPenjualan.Properties.Appearance.Options.UseFont = True
        Me.txtPPnPenjualan.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtPPnPenjualan.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPPnPenjualan.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPPnPenjualan.Properties.MaxLength = 20
        Me.txtPPnPenjualan.Properties.NullText = "0"
        Me.txtPPnPenjualan.Properties.ReadOnly = True
        Me.txtPPnPenjualan.Size = New System.Drawing.Size(51, 20)
        Me.txtPPnPenjualan.TabIndex = 185
        '
        'LabelControl218
        '
        Me.LabelControl218.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl218.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl218.Appearance.Options.UseFont = True
        Me.LabelControl218.Appearance.Options.UseForeColor = True
        Me.LabelControl218.Location = New System.Drawing.Point(231, 161)
        Me.LabelControl218.Name = "LabelControl218"
        Me.LabelControl218.Size = New System.Drawing.Size(47, 13)
        Me.LabelControl218.TabIndex = 186
        Me.LabelControl218.Text = "Penjualan"
        '
        'LabelControl219
        '
        Me.LabelControl219.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl219.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl219.Appearance.Options.UseFont = True
        Me.LabelControl219.Appearance.Options.UseForeColor = True
        Me.LabelControl219.Location = New System.Drawing.Point(453, 149)
        Me.LabelControl219.Name = "LabelControl219"
        Me.LabelControl219.Size = New System.Drawing.Size(11, 13)
        Me.LabelControl219.TabIndex = 187
        Me.LabelControl219.Text = "%"
        '
        'LabelControl220
        '
        Me.LabelControl220.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl220.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl220.Appearance.Options.UseFont = True
        Me.LabelControl220.Appearance.Options.UseForeColor = True
        Me.LabelControl220.Location = New System.Drawing.Point(387, 161)
        Me.LabelControl220.Name = "LabelControl220"
        Me.LabelControl220.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl220.TabIndex = 188
        Me.LabelControl220.Text = ":"
        '
        'txtPPnPembelian
        '
        Me.txtPPnPembelian.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPPnPembelian.Location = New System.Drawing.Point(397, 137)
        Me.txtPPnPembelian.Name = "txtPPnPembelian"
        Me.txtPPnPembelian.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPPnPembelian.Properties.Appearance.Options.UseFont = True
        Me.txtPPnPembelian.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtPPnPembelian.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPPnPembelian.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPPnPembelian.Properties.MaxLength = 20
        Me.txtPPnPembelian.Properties.NullText = "0"
        Me.txtPPnPembelian.Properties.ReadOnly = True
        Me.txtPPnPembelian.Size = New System.Drawing.Size(51, 20)
        Me.txtPPnPembelian.TabIndex = 181
        '
        'LabelControl215
        '
        Me.LabelControl215.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl215.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl215.Appearance.Options.UseFont = True
        Me.LabelControl215.Appearance.Options.UseForeColor = True
        Me.LabelControl215.Location = New System.Drawing.Point(231, 139)
        Me.LabelControl215.Name = "LabelControl215"
        Me.LabelControl215.Size = New System.Drawing.Size(48, 13)
        Me.LabelControl215.TabIndex = 182
        Me.LabelControl215.Text = "Pembelian"
        '
        'LabelControl216
        '
        Me.LabelControl216.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl216.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl216.Appearance.Options.UseFont = True
        Me.LabelControl216.Appearance.Options.UseForeColor = True
        Me.LabelControl216.Location = New System.Drawing.Point(453, 127)
        Me.LabelControl216.Name = "LabelControl216"
        Me.LabelControl216.Size = New System.Drawing.Size(11, 13)
        Me.LabelControl216.TabIndex = 183
        Me.LabelControl216.Text = "%"
        '
        'LabelControl217
        '
        Me.LabelControl217.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl217.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl217.Appearance.Options.UseFont = True
        Me.LabelControl217.Appearance.Options.UseForeColor = True
        Me.LabelControl217.Location = New System.Drawing.Point(387, 139)
        Me.LabelControl217.Name = "LabelControl217"
        Me.LabelControl217.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl217.TabIndex = 184
        Me.LabelControl217.Text = ":"
        '
        'cboDefaultPPn
        '
        Me.cboDefaultPPn.EditValue = "Input Nilai PPn Manual"
        Me.cboDefaultPPn.Location = New System.Drawing.Point(231, 115)
        Me.cboDefaultPPn.Name = "cboDefaultPPn"
        Me.cboDefaultPPn.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDefaultPPn.Properties.Appearance.Options.UseFont = True
        Me.cboDefaultPPn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboDefaultPPn.Properties.Items.AddRange(New Object() {"Input PPn Manual", "Seting Default Nilai PPn", "Harga Barang sudah Include dengan PPn"})
        Me.cboDefaultPPn.Properties.MaxLength = 20
        Me.cboDefaultPPn.Size = New System.Drawing.Size(217, 20)
        Me.cboDefaultPPn.TabIndex = 180
        Me.cboDefaultPPn.TabStop = False
        '
        'LabelControl213
        '
        Me.LabelControl213.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl213.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl213.Appearance.Options.UseFont = True
        Me.LabelControl213.Appearance.Options.UseForeColor = True
        Me.LabelControl213.Appearance.Options.UseTextOptions = True
        Me.LabelControl213.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl213.Location = New System.Drawing.Point(7, 118)
        Me.LabelControl213.Name = "LabelControl213"
        Me.LabelControl213.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl213.TabIndex = 178
        Me.LabelControl213.Text = "Default Nilai PPn"
        '
        'LabelControl214
        '
        Me.LabelControl214.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl214.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl214.Appearance.Options.UseFont = True
        Me.LabelControl214.Appearance.Options.UseForeColor = True
        Me.LabelControl214.Location = New System.Drawing.Point(221, 118)
        Me.LabelControl214.Name = "LabelControl214"
        Me.LabelControl214.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl214.TabIndex = 179
        Me.LabelControl214.Text = ":"
        '
        'cboTampilanPrompt
        '
        Me.cboTampilanPrompt.EditValue = "Standard"
        Me.cboTampilanPrompt.Location = New System.Drawing.Point(231, 93)
        Me.cboTampilanPrompt.Name = "cboTampilanPrompt"
        Me.cboTampilanPrompt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTampilanPrompt.Properties.Appearance.Options.UseFont = True
        Me.cboTampilanPrompt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTampilanPrompt.Properties.Items.AddRange(New Object() {"Full Screen", "Standard"})
        Me.cboTampilanPrompt.Properties.MaxLength = 20
        Me.cboTampilanPrompt.Size = New System.Drawing.Size(116, 20)
        Me.cboTampilanPrompt.TabIndex = 177
        Me.cboTampilanPrompt.TabStop = False
        '
        'LabelControl211
        '
        Me.LabelControl211.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl211.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl211.Appearance.Options.UseFont = True
        Me.LabelControl211.Appearance.Options.UseForeColor = True
        Me.LabelControl211.Appearance.Options.UseTextOptions = True
        Me.LabelControl211.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl211.Location = New System.Drawing.Point(7, 96)
        Me.LabelControl211.Name = "LabelControl211"
        Me.LabelControl211.Size = New System.Drawing.Size(105, 13)
        Me.LabelControl211.TabIndex = 175
        Me.LabelControl211.Text = "Tampilan Prompt Data"
        '
        'LabelControl212
        '
        Me.LabelControl212.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl212.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl212.Appearance.Options.UseFont = True
        Me.LabelControl212.Appearance.Options.UseForeColor = True
        Me.LabelControl212.Location = New System.Drawing.Point(221, 96)
        Me.LabelControl212.Name = "LabelControl212"
        Me.LabelControl212.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl212.TabIndex = 176
        Me.LabelControl212.Text = ":"
        '
        'cboPesanBackupDB
        '
        Me.cboPesanBackupDB.EditValue = "Selalu tampilkan"
        Me.cboPesanBackupDB.Location = New System.Drawing.Point(231, 71)
        Me.cboPesanBackupDB.Name = "cboPesanBackupDB"
        Me.cboPesanBackupDB.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPesanBackupDB.Properties.Appearance.Options.UseFont = True
        Me.cboPesanBackupDB.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboPesanBackupDB.Properties.Items.AddRange(New Object() {"Selalu tampilkan", "Jangan ditampilkan"})
        Me.cboPesanBackupDB.Properties.MaxLength = 20
        Me.cboPesanBackupDB.Size = New System.Drawing.Size(116, 20)
        Me.cboPesanBackupDB.TabIndex = 174
        Me.cboPesanBackupDB.TabStop = False
        '
        'LabelControl204
        '
        Me.LabelControl204.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl204.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl204.Appearance.Options.UseFont = True
        Me.LabelControl204.Appearance.Options.UseForeColor = True
        Me.LabelControl204.Appearance.Options.UseTextOptions = True
        Me.LabelControl204.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl204.Location = New System.Drawing.Point(7, 73)
        Me.LabelControl204.Name = "LabelControl204"
        Me.LabelControl204.Size = New System.Drawing.Size(145, 13)
        Me.LabelControl204.TabIndex = 172
        Me.LabelControl204.Text = "Pesan untuk Backup Database"
        '
        'LabelControl205
        '
        Me.LabelControl205.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl205.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl205.Appearance.Options.UseFont = True
        Me.LabelControl205.Appearance.Options.UseForeColor = True
        Me.LabelControl205.Location = New System.Drawing.Point(221, 73)
        Me.LabelControl205.Name = "LabelControl205"
        Me.LabelControl205.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl205.TabIndex = 173
        Me.LabelControl205.Text = ":"
        '
        'cboNotaJualLogo
        '
        Me.cboNotaJualLogo.EditValue = "Ya"
        Me.cboNotaJualLogo.Location = New System.Drawing.Point(231, 49)
        Me.cboNotaJualLogo.Name = "cboNotaJualLogo"
        Me.cboNotaJualLogo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboNotaJualLogo.Properties.Appearance.Options.UseFont = True
        Me.cboNotaJualLogo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboNotaJualLogo.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboNotaJualLogo.Properties.MaxLength = 20
        Me.cboNotaJualLogo.Size = New System.Drawing.Size(51, 20)
        Me.cboNotaJualLogo.TabIndex = 171
        Me.cboNotaJualLogo.TabStop = False
        '
        'LabelControl202
        '
        Me.LabelControl202.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl202.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl202.Appearance.Options.UseFont = True
        Me.LabelControl202.Appearance.Options.UseForeColor = True
        Me.LabelControl202.Appearance.Options.UseTextOptions = True
        Me.LabelControl202.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl202.Location = New System.Drawing.Point(7, 51)
        Me.LabelControl202.Name = "LabelControl202"
        Me.LabelControl202.Size = New System.Drawing.Size(138, 13)
        Me.LabelControl202.TabIndex = 169
        Me.LabelControl202.Text = "Nota Penjualan dengan Logo"
        '
        'LabelControl203
        '
        Me.LabelControl203.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl203.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl203.Appearance.Options.UseFont = True
        Me.LabelControl203.Appearance.Options.UseForeColor = True
        Me.LabelControl203.Location = New System.Drawing.Point(221, 51)
        Me.LabelControl203.Name = "LabelControl203"
        Me.LabelControl203.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl203.TabIndex = 170
        Me.LabelControl203.Text = ":"
        '
        'txtPersenTotalLR
        '
        Me.txtPersenTotalLR.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPersenTotalLR.Location = New System.Drawing.Point(231, 5)
        Me.txtPersenTotalLR.Name = "txtPersenTotalLR"
        Me.txtPersenTotalLR.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPersenTotalLR.Properties.Appearance.Options.UseFont = True
        Me.txtPersenTotalLR.Properties.DisplayFormat.FormatString = "#,##0"
        Me.txtPersenTotalLR.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.txtPersenTotalLR.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtPersenTotalLR.Properties.MaxLength = 20
        Me.txtPersenTotalLR.Properties.NullText = "0"
        Me.txtPersenTotalLR.Size = New System.Drawing.Size(51, 20)
        Me.txtPersenTotalLR.TabIndex = 146
        '
        'LabelControl176
        '
        Me.LabelControl176.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl176.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl176.Appearance.Options.UseFont = True
        Me.LabelControl176.Appearance.Options.UseForeColor = True
        Me.LabelControl176.Location = New System.Drawing.Point(7, 8)
        Me.LabelControl176.Name = "LabelControl176"
        Me.LabelControl176.Size = New System.Drawing.Size(111, 13)
        Me.LabelControl176.TabIndex = 147
        Me.LabelControl176.Text = "Persen Total Laba/Rugi"
        '
        'LabelControl177
        '
        Me.LabelControl177.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl177.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl177.Appearance.Options.UseFont = True
        Me.LabelControl177.Appearance.Options.UseForeColor = True
        Me.LabelControl177.Location = New System.Drawing.Point(287, 7)
        Me.LabelControl177.Name = "LabelControl177"
        Me.LabelControl177.Size = New System.Drawing.Size(11, 13)
        Me.LabelControl177.TabIndex = 148
        Me.LabelControl177.Text = "%"
        '
        'LabelControl178
        '
        Me.LabelControl178.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl178.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl178.Appearance.Options.UseFont = True
        Me.LabelControl178.Appearance.Options.UseForeColor = True
        Me.LabelControl178.Location = New System.Drawing.Point(221, 7)
        Me.LabelControl178.Name = "LabelControl178"
        Me.LabelControl178.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl178.TabIndex = 149
        Me.LabelControl178.Text = ":"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.PanelControl12)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(942, 279)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Form 4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'PanelControl12
        '
        Me.PanelControl12.Controls.Add(Me.cboCetakTebalFakturJual)
        Me.PanelControl12.Controls.Add(Me.LabelControl287)
        Me.PanelControl12.Controls.Add(Me.LabelControl288)
        Me.PanelControl12.Controls.Add(Me.GroupControl20)
        Me.PanelControl12.Controls.Add(Me.GroupControl19)
        Me.PanelControl12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl12.Location = New System.Drawing.Point(3, 3)
        Me.PanelControl12.Name = "PanelControl12"
        Me.PanelControl12.Size = New System.Drawing.Size(936, 273)
        Me.PanelControl12.TabIndex = 0
        '
        'cboCetakTebalFakturJual
        '
        Me.cboCetakTebalFakturJual.EditValue = "Tidak"
        Me.cboCetakTebalFakturJual.Location = New System.Drawing.Point(229, 135)
        Me.cboCetakTebalFakturJual.Name = "cboCetakTebalFakturJual"
        Me.cboCetakTebalFakturJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCetakTebalFakturJual.Properties.Appearance.Options.UseFont = True
        Me.cboCetakTebalFakturJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCetakTebalFakturJual.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboCetakTebalFakturJual.Properties.MaxLength = 20
        Me.cboCetakTebalFakturJual.Size = New System.Drawing.Size(51, 20)
        Me.cboCetakTebalFakturJual.TabIndex = 186
        Me.cboCetakTebalFakturJual.TabStop = False
        '
        'LabelControl287
        '
        Me.LabelControl287.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl287.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl287.Appearance.Options.UseFont = True
        Me.LabelControl287.Appearance.Options.UseForeColor = True
        Me.LabelControl287.Appearance.Options.UseTextOptions = True
        Me.LabelControl287.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl287.Location = New System.Drawing.Point(19, 138)
        Me.LabelControl287.Name = "LabelControl287"
        Me.LabelControl287.Size = New System.Drawing.Size(182, 13)
        Me.LabelControl287.TabIndex = 184
        Me.LabelControl287.Text = "Huruf Tebal di Cetak Faktur Penjualan"
        '
        'LabelControl288
        '
        Me.LabelControl288.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl288.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl288.Appearance.Options.UseFont = True
        Me.LabelControl288.Appearance.Options.UseForeColor = True
        Me.LabelControl288.Location = New System.Drawing.Point(219, 137)
        Me.LabelControl288.Name = "LabelControl288"
        Me.LabelControl288.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl288.TabIndex = 185
        Me.LabelControl288.Text = ":"
        '
        'GroupControl20
        '
        Me.GroupControl20.Controls.Add(Me.PictureEdit8)
        Me.GroupControl20.Controls.Add(Me.SimpleButton2)
        Me.GroupControl20.Controls.Add(Me.cboWatermarkJual)
        Me.GroupControl20.Controls.Add(Me.picWatermarkJual)
        Me.GroupControl20.Location = New System.Drawing.Point(295, 5)
        Me.GroupControl20.Name = "GroupControl20"
    End Sub

End Class
