Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParameterSystem))
        Me.GroupControl20.Size = New System.Drawing.Size(168, 184)
        Me.GroupControl20.TabIndex = 1
        Me.GroupControl20.Text = "Watermark Faktur Penjualan :"
        '
        'PictureEdit8
        '
        Me.PictureEdit8.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit8.EditValue = CType(resources.GetObject("PictureEdit8.EditValue"), Object)
        Me.PictureEdit8.Location = New System.Drawing.Point(79, 46)
        Me.PictureEdit8.Name = "PictureEdit8"
        Me.PictureEdit8.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureEdit8.Properties.Appearance.Options.UseFont = True
        Me.PictureEdit8.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit8.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit8.Size = New System.Drawing.Size(53, 41)
        Me.PictureEdit8.TabIndex = 34
        Me.PictureEdit8.Visible = False
        '
        'SimpleButton2
        '
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(10, 152)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(122, 27)
        Me.SimpleButton2.TabIndex = 33
        Me.SimpleButton2.Text = "Cari Gambar"
        '
        'cboWatermarkJual
        '
        Me.cboWatermarkJual.Location = New System.Drawing.Point(10, 23)
        Me.cboWatermarkJual.Name = "cboWatermarkJual"
        Me.cboWatermarkJual.Properties.Caption = "Dengan Watermark"
        Me.cboWatermarkJual.Size = New System.Drawing.Size(116, 19)
        Me.cboWatermarkJual.TabIndex = 0
        '
        'picWatermarkJual
        '
        Me.picWatermarkJual.Cursor = System.Windows.Forms.Cursors.Default
        Me.picWatermarkJual.Location = New System.Drawing.Point(10, 46)
        Me.picWatermarkJual.Name = "picWatermarkJual"
        Me.picWatermarkJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picWatermarkJual.Properties.Appearance.Options.UseFont = True
        Me.picWatermarkJual.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.picWatermarkJual.Properties.ZoomAccelerationFactor = 1.0R
        Me.picWatermarkJual.Size = New System.Drawing.Size(122, 104)
        Me.picWatermarkJual.TabIndex = 32
        '
        'GroupControl19
        '
        Me.GroupControl19.Controls.Add(Me.cboTTD4)
        Me.GroupControl19.Controls.Add(Me.LabelControl270)
        Me.GroupControl19.Controls.Add(Me.LabelControl271)
        Me.GroupControl19.Controls.Add(Me.cboTTD3)
        Me.GroupControl19.Controls.Add(Me.LabelControl268)
        Me.GroupControl19.Controls.Add(Me.LabelControl269)
        Me.GroupControl19.Controls.Add(Me.cboTTD2)
        Me.GroupControl19.Controls.Add(Me.LabelControl266)
        Me.GroupControl19.Controls.Add(Me.LabelControl267)
        Me.GroupControl19.Controls.Add(Me.cboTTD1)
        Me.GroupControl19.Controls.Add(Me.LabelControl264)
        Me.GroupControl19.Controls.Add(Me.LabelControl265)
        Me.GroupControl19.Location = New System.Drawing.Point(5, 5)
        Me.GroupControl19.Name = "GroupControl19"
        Me.GroupControl19.Size = New System.Drawing.Size(284, 121)
        Me.GroupControl19.TabIndex = 0
        Me.GroupControl19.Text = "TTD Faktur Penjualan :"
        '
        'cboTTD4
        '
        Me.cboTTD4.EditValue = "Ya"
        Me.cboTTD4.Location = New System.Drawing.Point(224, 92)
        Me.cboTTD4.Name = "cboTTD4"
        Me.cboTTD4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTTD4.Properties.Appearance.Options.UseFont = True
        Me.cboTTD4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTTD4.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboTTD4.Properties.MaxLength = 20
        Me.cboTTD4.Size = New System.Drawing.Size(51, 20)
        Me.cboTTD4.TabIndex = 183
        Me.cboTTD4.TabStop = False
        '
        'LabelControl270
        '
        Me.LabelControl270.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl270.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl270.Appearance.Options.UseFont = True
        Me.LabelControl270.Appearance.Options.UseForeColor = True
        Me.LabelControl270.Appearance.Options.UseTextOptions = True
        Me.LabelControl270.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl270.Location = New System.Drawing.Point(14, 94)
        Me.LabelControl270.Name = "LabelControl270"
        Me.LabelControl270.Size = New System.Drawing.Size(64, 13)
        Me.LabelControl270.TabIndex = 181
        Me.LabelControl270.Text = "Hormat Kami,"
        '
        'LabelControl271
        '
        Me.LabelControl271.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl271.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl271.Appearance.Options.UseFont = True
        Me.LabelControl271.Appearance.Options.UseForeColor = True
        Me.LabelControl271.Location = New System.Drawing.Point(214, 94)
        Me.LabelControl271.Name = "LabelControl271"
        Me.LabelControl271.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl271.TabIndex = 182
        Me.LabelControl271.Text = ":"
        '
        'cboTTD3
        '
        Me.cboTTD3.EditValue = "Ya"
        Me.cboTTD3.Location = New System.Drawing.Point(224, 70)
        Me.cboTTD3.Name = "cboTTD3"
        Me.cboTTD3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTTD3.Properties.Appearance.Options.UseFont = True
        Me.cboTTD3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTTD3.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboTTD3.Properties.MaxLength = 20
        Me.cboTTD3.Size = New System.Drawing.Size(51, 20)
        Me.cboTTD3.TabIndex = 180
        Me.cboTTD3.TabStop = False
        '
        'LabelControl268
        '
        Me.LabelControl268.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl268.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl268.Appearance.Options.UseFont = True
        Me.LabelControl268.Appearance.Options.UseForeColor = True
        Me.LabelControl268.Appearance.Options.UseTextOptions = True
        Me.LabelControl268.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl268.Location = New System.Drawing.Point(14, 72)
        Me.LabelControl268.Name = "LabelControl268"
        Me.LabelControl268.Size = New System.Drawing.Size(72, 13)
        Me.LabelControl268.TabIndex = 178
        Me.LabelControl268.Text = "Diperiksa Oleh,"
        '
        'LabelControl269
        '
        Me.LabelControl269.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl269.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl269.Appearance.Options.UseFont = True
        Me.LabelControl269.Appearance.Options.UseForeColor = True
        Me.LabelControl269.Location = New System.Drawing.Point(214, 72)
        Me.LabelControl269.Name = "LabelControl269"
        Me.LabelControl269.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl269.TabIndex = 179
        Me.LabelControl269.Text = ":"
        '
        'cboTTD2
        '
        Me.cboTTD2.EditValue = "Ya"
        Me.cboTTD2.Location = New System.Drawing.Point(224, 48)
        Me.cboTTD2.Name = "cboTTD2"
        Me.cboTTD2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTTD2.Properties.Appearance.Options.UseFont = True
        Me.cboTTD2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTTD2.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboTTD2.Properties.MaxLength = 20
        Me.cboTTD2.Size = New System.Drawing.Size(51, 20)
        Me.cboTTD2.TabIndex = 177
        Me.cboTTD2.TabStop = False
        '
        'LabelControl266
        '
        Me.LabelControl266.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl266.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl266.Appearance.Options.UseFont = True
        Me.LabelControl266.Appearance.Options.UseForeColor = True
        Me.LabelControl266.Appearance.Options.UseTextOptions = True
        Me.LabelControl266.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl266.Location = New System.Drawing.Point(14, 50)
        Me.LabelControl266.Name = "LabelControl266"
        Me.LabelControl266.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl266.TabIndex = 175
        Me.LabelControl266.Text = "Diserahkan Oleh,"
        '
        'LabelControl267
        '
        Me.LabelControl267.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl267.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl267.Appearance.Options.UseFont = True
        Me.LabelControl267.Appearance.Options.UseForeColor = True
        Me.LabelControl267.Location = New System.Drawing.Point(214, 50)
        Me.LabelControl267.Name = "LabelControl267"
        Me.LabelControl267.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl267.TabIndex = 176
        Me.LabelControl267.Text = ":"
        '
        'cboTTD1
        '
        Me.cboTTD1.EditValue = "Ya"
        Me.cboTTD1.Location = New System.Drawing.Point(224, 26)
        Me.cboTTD1.Name = "cboTTD1"
        Me.cboTTD1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTTD1.Properties.Appearance.Options.UseFont = True
        Me.cboTTD1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTTD1.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboTTD1.Properties.MaxLength = 20
        Me.cboTTD1.Size = New System.Drawing.Size(51, 20)
        Me.cboTTD1.TabIndex = 174
        Me.cboTTD1.TabStop = False
        '
        'LabelControl264
        '
        Me.LabelControl264.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl264.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl264.Appearance.Options.UseFont = True
        Me.LabelControl264.Appearance.Options.UseForeColor = True
        Me.LabelControl264.Appearance.Options.UseTextOptions = True
        Me.LabelControl264.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl264.Location = New System.Drawing.Point(14, 28)
        Me.LabelControl264.Name = "LabelControl264"
        Me.LabelControl264.Size = New System.Drawing.Size(68, 13)
        Me.LabelControl264.TabIndex = 172
        Me.LabelControl264.Text = "Diterima Oleh,"
        '
        'LabelControl265
        '
        Me.LabelControl265.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl265.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl265.Appearance.Options.UseFont = True
        Me.LabelControl265.Appearance.Options.UseForeColor = True
        Me.LabelControl265.Location = New System.Drawing.Point(214, 28)
        Me.LabelControl265.Name = "LabelControl265"
        Me.LabelControl265.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl265.TabIndex = 173
        Me.LabelControl265.Text = ":"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.PanelControl11)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(942, 279)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Otorisasi"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'PanelControl11
        '
        Me.PanelControl11.Controls.Add(Me.LabelControl279)
        Me.PanelControl11.Controls.Add(Me.LabelControl280)
        Me.PanelControl11.Controls.Add(Me.cboTglServerdariClient)
        Me.PanelControl11.Controls.Add(Me.LabelControl274)
        Me.PanelControl11.Controls.Add(Me.LabelControl272)
        Me.PanelControl11.Controls.Add(Me.LabelControl273)
        Me.PanelControl11.Controls.Add(Me.txtUserHapusTransferGudang)
        Me.PanelControl11.Controls.Add(Me.LabelControl257)
        Me.PanelControl11.Controls.Add(Me.LabelControl255)
        Me.PanelControl11.Controls.Add(Me.LabelControl256)
        Me.PanelControl11.Controls.Add(Me.cboSerahTerimaGudang)
        Me.PanelControl11.Controls.Add(Me.cboCaraBukaOtorisasi)
        Me.PanelControl11.Controls.Add(Me.LabelControl251)
        Me.PanelControl11.Controls.Add(Me.LabelControl252)
        Me.PanelControl11.Controls.Add(Me.cboOtorisasiHapusSN)
        Me.PanelControl11.Controls.Add(Me.LabelControl253)
        Me.PanelControl11.Controls.Add(Me.LabelControl254)
        Me.PanelControl11.Controls.Add(Me.LabelControl249)
        Me.PanelControl11.Controls.Add(Me.cboKirimReturServiceSupp)
        Me.PanelControl11.Controls.Add(Me.LabelControl250)
        Me.PanelControl11.Controls.Add(Me.LabelControl226)
        Me.PanelControl11.Controls.Add(Me.cboOtorisasiJTempoJual)
        Me.PanelControl11.Controls.Add(Me.LabelControl224)
        Me.PanelControl11.Controls.Add(Me.LabelControl225)
        Me.PanelControl11.Controls.Add(Me.cboTampilRandomCode)
        Me.PanelControl11.Controls.Add(Me.LabelControl153)
        Me.PanelControl11.Controls.Add(Me.LabelControl151)
        Me.PanelControl11.Controls.Add(Me.LabelControl162)
        Me.PanelControl11.Controls.Add(Me.cboOtorisasiRefund2x)
        Me.PanelControl11.Controls.Add(Me.LabelControl161)
        Me.PanelControl11.Controls.Add(Me.LabelControl70)
        Me.PanelControl11.Controls.Add(Me.txtBatasFaktur)
        Me.PanelControl11.Controls.Add(Me.LabelControl68)
        Me.PanelControl11.Controls.Add(Me.LabelControl114)
        Me.PanelControl11.Controls.Add(Me.LabelControl201)
        Me.PanelControl11.Controls.Add(Me.txtBatasLunasFaktur)
        Me.PanelControl11.Controls.Add(Me.LabelControl179)
        Me.PanelControl11.Controls.Add(Me.LabelControl141)
        Me.PanelControl11.Controls.Add(Me.cboPesanOtorisasiJual)
        Me.PanelControl11.Controls.Add(Me.LabelControl140)
        Me.PanelControl11.Controls.Add(Me.LabelControl180)
        Me.PanelControl11.Controls.Add(Me.LabelControl139)
        Me.PanelControl11.Controls.Add(Me.LabelControl144)
        Me.PanelControl11.Controls.Add(Me.LabelControl146)
        Me.PanelControl11.Controls.Add(Me.LabelControl145)
        Me.PanelControl11.Controls.Add(Me.txtBatasCetakFaktur)
        Me.PanelControl11.Controls.Add(Me.LabelControl159)
        Me.PanelControl11.Controls.Add(Me.LabelControl160)
        Me.PanelControl11.Controls.Add(Me.cboOtorisasiSNJual)
        Me.PanelControl11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl11.Location = New System.Drawing.Point(3, 3)
        Me.PanelControl11.Name = "PanelControl11"
        Me.PanelControl11.Size = New System.Drawing.Size(936, 273)
        Me.PanelControl11.TabIndex = 0
        '
        'LabelControl279
        '
        Me.LabelControl279.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl279.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl279.Appearance.Options.UseFont = True
        Me.LabelControl279.Appearance.Options.UseForeColor = True
        Me.LabelControl279.Location = New System.Drawing.Point(577, 97)
        Me.LabelControl279.Name = "LabelControl279"
        Me.LabelControl279.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl279.TabIndex = 210
        Me.LabelControl279.Text = ":"
        '
        'LabelControl280
        '
        Me.LabelControl280.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl280.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl280.Appearance.Options.UseFont = True
        Me.LabelControl280.Appearance.Options.UseForeColor = True
        Me.LabelControl280.Appearance.Options.UseTextOptions = True
        Me.LabelControl280.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl280.Location = New System.Drawing.Point(314, 97)
        Me.LabelControl280.Name = "LabelControl280"
        Me.LabelControl280.Size = New System.Drawing.Size(257, 13)
        Me.LabelControl280.TabIndex = 208
        Me.LabelControl280.Text = "Tanggal di CLIENT harus sama dengan Tgl. di SERVER"
        '
        'cboTglServerdariClient
        '
        Me.cboTglServerdariClient.EditValue = "Tidak"
        Me.cboTglServerdariClient.Location = New System.Drawing.Point(587, 95)
        Me.cboTglServerdariClient.Name = "cboTglServerdariClient"
        Me.cboTglServerdariClient.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTglServerdariClient.Properties.Appearance.Options.UseFont = True
        Me.cboTglServerdariClient.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTglServerdariClient.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboTglServerdariClient.Properties.MaxLength = 20
        Me.cboTglServerdariClient.Size = New System.Drawing.Size(51, 20)
        Me.cboTglServerdariClient.TabIndex = 209
        Me.cboTglServerdariClient.TabStop = False
        '
        'LabelControl274
        '
        Me.LabelControl274.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl274.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl274.Appearance.Options.UseFont = True
        Me.LabelControl274.Appearance.Options.UseForeColor = True
        Me.LabelControl274.Appearance.Options.UseTextOptions = True
        Me.LabelControl274.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl274.Location = New System.Drawing.Point(449, 252)
        Me.LabelControl274.Name = "LabelControl274"
        Me.LabelControl274.Size = New System.Drawing.Size(372, 13)
        Me.LabelControl274.TabIndex = 207
        Me.LabelControl274.Text = "* User yang didaftarkan dapat hapus transafer gudang meski sudah diterima."
        '
        'LabelControl272
        '
        Me.LabelControl272.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl272.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl272.Appearance.Options.UseFont = True
        Me.LabelControl272.Appearance.Options.UseForeColor = True
        Me.LabelControl272.Location = New System.Drawing.Point(220, 252)
        Me.LabelControl272.Name = "LabelControl272"
        Me.LabelControl272.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl272.TabIndex = 206
        Me.LabelControl272.Text = ":"
        '
        'LabelControl273
        '
        Me.LabelControl273.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl273.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl273.Appearance.Options.UseFont = True
        Me.LabelControl273.Appearance.Options.UseForeColor = True
        Me.LabelControl273.Appearance.Options.UseTextOptions = True
        Me.LabelControl273.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl273.Location = New System.Drawing.Point(76, 252)
        Me.LabelControl273.Name = "LabelControl273"
        Me.LabelControl273.Size = New System.Drawing.Size(139, 13)
        Me.LabelControl273.TabIndex = 205
        Me.LabelControl273.Text = "User Hapus Transfer Gudang"
        '
        'txtUserHapusTransferGudang
        '
        Me.txtUserHapusTransferGudang.Location = New System.Drawing.Point(230, 249)
        Me.txtUserHapusTransferGudang.Name = "txtUserHapusTransferGudang"
        Me.txtUserHapusTransferGudang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserHapusTransferGudang.Properties.Appearance.Options.UseFont = True
        Me.txtUserHapusTransferGudang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtUserHapusTransferGudang.Properties.MaxLength = 20
        Me.txtUserHapusTransferGudang.Size = New System.Drawing.Size(213, 20)
        Me.txtUserHapusTransferGudang.TabIndex = 204
        '
        'LabelControl257
        '
        Me.LabelControl257.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl257.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl257.Appearance.Options.UseFont = True
        Me.LabelControl257.Appearance.Options.UseForeColor = True
        Me.LabelControl257.Appearance.Options.UseTextOptions = True
        Me.LabelControl257.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl257.Location = New System.Drawing.Point(286, 230)
        Me.LabelControl257.Name = "LabelControl257"
        Me.LabelControl257.Size = New System.Drawing.Size(477, 13)
        Me.LabelControl257.TabIndex = 203
        Me.LabelControl257.Text = "* Stock yang diinput ditransfer gudang belum berpindah kalau belum diterima oleh " & _
    "User yang dituju."
        '
        'LabelControl255
        '
        Me.LabelControl255.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl255.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl255.Appearance.Options.UseFont = True
        Me.LabelControl255.Appearance.Options.UseForeColor = True
        Me.LabelControl255.Location = New System.Drawing.Point(220, 229)
        Me.LabelControl255.Name = "LabelControl255"
        Me.LabelControl255.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl255.TabIndex = 202
        Me.LabelControl255.Text = ":"
        '
        'LabelControl256
        '
        Me.LabelControl256.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl256.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl256.Appearance.Options.UseFont = True
        Me.LabelControl256.Appearance.Options.UseForeColor = True
        Me.LabelControl256.Appearance.Options.UseTextOptions = True
        Me.LabelControl256.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl256.Location = New System.Drawing.Point(11, 229)
        Me.LabelControl256.Name = "LabelControl256"
        Me.LabelControl256.Size = New System.Drawing.Size(204, 13)
        Me.LabelControl256.TabIndex = 200
        Me.LabelControl256.Text = "Prosedur Serah Terima di Transfer Gudang"
        '
        'cboSerahTerimaGudang
        '
        Me.cboSerahTerimaGudang.EditValue = "Tidak"
        Me.cboSerahTerimaGudang.Location = New System.Drawing.Point(230, 227)
        Me.cboSerahTerimaGudang.Name = "cboSerahTerimaGudang"
        Me.cboSerahTerimaGudang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSerahTerimaGudang.Properties.Appearance.Options.UseFont = True
        Me.cboSerahTerimaGudang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSerahTerimaGudang.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboSerahTerimaGudang.Properties.MaxLength = 20
        Me.cboSerahTerimaGudang.Size = New System.Drawing.Size(51, 20)
        Me.cboSerahTerimaGudang.TabIndex = 201
        Me.cboSerahTerimaGudang.TabStop = False
        '
        'cboCaraBukaOtorisasi
        '
        Me.cboCaraBukaOtorisasi.EditValue = "Semua"
        Me.cboCaraBukaOtorisasi.Location = New System.Drawing.Point(491, 183)
        Me.cboCaraBukaOtorisasi.Name = "cboCaraBukaOtorisasi"
        Me.cboCaraBukaOtorisasi.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCaraBukaOtorisasi.Properties.Appearance.Options.UseFont = True
        Me.cboCaraBukaOtorisasi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboCaraBukaOtorisasi.Properties.Items.AddRange(New Object() {"Semua", "Hanya Password Level Admin", "Hanya Verifikasi", "Hanya Random Code"})
        Me.cboCaraBukaOtorisasi.Properties.MaxLength = 20
        Me.cboCaraBukaOtorisasi.Size = New System.Drawing.Size(163, 20)
        Me.cboCaraBukaOtorisasi.TabIndex = 199
        Me.cboCaraBukaOtorisasi.TabStop = False
        '
        'LabelControl251
        '
        Me.LabelControl251.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl251.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl251.Appearance.Options.UseFont = True
        Me.LabelControl251.Appearance.Options.UseForeColor = True
        Me.LabelControl251.Appearance.Options.UseTextOptions = True
        Me.LabelControl251.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl251.Location = New System.Drawing.Point(287, 186)
        Me.LabelControl251.Name = "LabelControl251"
        Me.LabelControl251.Size = New System.Drawing.Size(190, 13)
        Me.LabelControl251.TabIndex = 197
        Me.LabelControl251.Text = "Pilihan Cara Buka di Otorisasi Hapus SN "
        '
        'LabelControl252
        '
        Me.LabelControl252.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl252.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl252.Appearance.Options.UseFont = True
        Me.LabelControl252.Appearance.Options.UseForeColor = True
        Me.LabelControl252.Location = New System.Drawing.Point(481, 185)
        Me.LabelControl252.Name = "LabelControl252"
        Me.LabelControl252.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl252.TabIndex = 198
        Me.LabelControl252.Text = ":"
        '
        'cboOtorisasiHapusSN
        '
        Me.cboOtorisasiHapusSN.EditValue = "Ya"
        Me.cboOtorisasiHapusSN.Location = New System.Drawing.Point(230, 183)
        Me.cboOtorisasiHapusSN.Name = "cboOtorisasiHapusSN"
        Me.cboOtorisasiHapusSN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOtorisasiHapusSN.Properties.Appearance.Options.UseFont = True
        Me.cboOtorisasiHapusSN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboOtorisasiHapusSN.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboOtorisasiHapusSN.Properties.MaxLength = 20
        Me.cboOtorisasiHapusSN.Size = New System.Drawing.Size(51, 20)
        Me.cboOtorisasiHapusSN.TabIndex = 196
        Me.cboOtorisasiHapusSN.TabStop = False
        '
        'LabelControl253
        '
        Me.LabelControl253.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl253.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl253.Appearance.Options.UseFont = True
        Me.LabelControl253.Appearance.Options.UseForeColor = True
        Me.LabelControl253.Appearance.Options.UseTextOptions = True
        Me.LabelControl253.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl253.Location = New System.Drawing.Point(11, 186)
        Me.LabelControl253.Name = "LabelControl253"
        Me.LabelControl253.Size = New System.Drawing.Size(124, 13)
        Me.LabelControl253.TabIndex = 194
        Me.LabelControl253.Text = "Otorisasi Setiap Hapus SN"
        '
        'LabelControl254
        '
        Me.LabelControl254.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl254.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl254.Appearance.Options.UseFont = True
        Me.LabelControl254.Appearance.Options.UseForeColor = True
        Me.LabelControl254.Location = New System.Drawing.Point(220, 185)
        Me.LabelControl254.Name = "LabelControl254"
        Me.LabelControl254.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl254.TabIndex = 195
        Me.LabelControl254.Text = ":"
        '
        'LabelControl249
        '
        Me.LabelControl249.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl249.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl249.Appearance.Options.UseFont = True
        Me.LabelControl249.Appearance.Options.UseForeColor = True
        Me.LabelControl249.Appearance.Options.UseTextOptions = True
        Me.LabelControl249.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl249.Location = New System.Drawing.Point(11, 208)
        Me.LabelControl249.Name = "LabelControl249"
        Me.LabelControl249.Size = New System.Drawing.Size(145, 13)
        Me.LabelControl249.TabIndex = 188
        Me.LabelControl249.Text = "Kirim Retur Service ke Supplier"
        '
        'cboKirimReturServiceSupp
        '
        Me.cboKirimReturServiceSupp.EditValue = "Hanya dari supplier yang sama"
        Me.cboKirimReturServiceSupp.Location = New System.Drawing.Point(230, 205)
        Me.cboKirimReturServiceSupp.Name = "cboKirimReturServiceSupp"
        Me.cboKirimReturServiceSupp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboKirimReturServiceSupp.Properties.Appearance.Options.UseFont = True
        Me.cboKirimReturServiceSupp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboKirimReturServiceSupp.Properties.Items.AddRange(New Object() {"Hanya dari supplier yang sama", "Bisa ke semua supplier"})
        Me.cboKirimReturServiceSupp.Properties.MaxLength = 20
        Me.cboKirimReturServiceSupp.Size = New System.Drawing.Size(183, 20)
        Me.cboKirimReturServiceSupp.TabIndex = 189
        Me.cboKirimReturServiceSupp.TabStop = False
        '
        'LabelControl250
        '
        Me.LabelControl250.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl250.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl250.Appearance.Options.UseFont = True
        Me.LabelControl250.Appearance.Options.UseForeColor = True
        Me.LabelControl250.Location = New System.Drawing.Point(220, 207)
        Me.LabelControl250.Name = "LabelControl250"
        Me.LabelControl250.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl250.TabIndex = 190
        Me.LabelControl250.Text = ":"
        '
        'LabelControl226
        '
        Me.LabelControl226.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl226.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl226.Appearance.Options.UseFont = True
        Me.LabelControl226.Appearance.Options.UseForeColor = True
        Me.LabelControl226.Appearance.Options.UseTextOptions = True
        Me.LabelControl226.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl226.Location = New System.Drawing.Point(287, 164)
        Me.LabelControl226.Name = "LabelControl226"
        Me.LabelControl226.Size = New System.Drawing.Size(610, 13)
        Me.LabelControl226.TabIndex = 187
        Me.LabelControl226.Text = "* bila ada 1 faktur penjualan yang sudah jatuh tempo dan belum lunas. maka muncul" & _
    " otorisasi apabila user membuat nota baru."
        '
        'cboOtorisasiJTempoJual
        '
        Me.cboOtorisasiJTempoJual.EditValue = "Tidak"
        Me.cboOtorisasiJTempoJual.Location = New System.Drawing.Point(230, 161)
        Me.cboOtorisasiJTempoJual.Name = "cboOtorisasiJTempoJual"
        Me.cboOtorisasiJTempoJual.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOtorisasiJTempoJual.Properties.Appearance.Options.UseFont = True
        Me.cboOtorisasiJTempoJual.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboOtorisasiJTempoJual.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboOtorisasiJTempoJual.Properties.MaxLength = 20
        Me.cboOtorisasiJTempoJual.Size = New System.Drawing.Size(51, 20)
        Me.cboOtorisasiJTempoJual.TabIndex = 186
        Me.cboOtorisasiJTempoJual.TabStop = False
        '
        'LabelControl224
        '
        Me.LabelControl224.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl224.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl224.Appearance.Options.UseFont = True
        Me.LabelControl224.Appearance.Options.UseForeColor = True
        Me.LabelControl224.Appearance.Options.UseTextOptions = True
        Me.LabelControl224.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl224.Location = New System.Drawing.Point(11, 164)
        Me.LabelControl224.Name = "LabelControl224"
        Me.LabelControl224.Size = New System.Drawing.Size(157, 13)
        Me.LabelControl224.TabIndex = 184
        Me.LabelControl224.Text = "Otorisasi Jatuh Tempo Penjualan"
        '
        'LabelControl225
        '
        Me.LabelControl225.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl225.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl225.Appearance.Options.UseFont = True
        Me.LabelControl225.Appearance.Options.UseForeColor = True
        Me.LabelControl225.Location = New System.Drawing.Point(220, 163)
        Me.LabelControl225.Name = "LabelControl225"
        Me.LabelControl225.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl225.TabIndex = 185
        Me.LabelControl225.Text = ":"
        '
        'cboTampilRandomCode
        '
        Me.cboTampilRandomCode.EditValue = "Ya"
        Me.cboTampilRandomCode.Location = New System.Drawing.Point(230, 139)
        Me.cboTampilRandomCode.Name = "cboTampilRandomCode"
        Me.cboTampilRandomCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTampilRandomCode.Properties.Appearance.Options.UseFont = True
        Me.cboTampilRandomCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTampilRandomCode.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboTampilRandomCode.Properties.MaxLength = 20
        Me.cboTampilRandomCode.Size = New System.Drawing.Size(51, 20)
        Me.cboTampilRandomCode.TabIndex = 183
        Me.cboTampilRandomCode.TabStop = False
        '
        'LabelControl153
        '
        Me.LabelControl153.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl153.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl153.Appearance.Options.UseFont = True
        Me.LabelControl153.Appearance.Options.UseForeColor = True
        Me.LabelControl153.Appearance.Options.UseTextOptions = True
        Me.LabelControl153.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl153.Location = New System.Drawing.Point(11, 142)
        Me.LabelControl153.Name = "LabelControl153"
        Me.LabelControl153.Size = New System.Drawing.Size(151, 13)
        Me.LabelControl153.TabIndex = 181
        Me.LabelControl153.Text = "Otorisasi dengan Random Code"
        '
        'LabelControl151
        '
        Me.LabelControl151.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl151.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl151.Appearance.Options.UseFont = True
        Me.LabelControl151.Appearance.Options.UseForeColor = True
        Me.LabelControl151.Location = New System.Drawing.Point(220, 141)
        Me.LabelControl151.Name = "LabelControl151"
        Me.LabelControl151.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl151.TabIndex = 182
        Me.LabelControl151.Text = ":"
        '
        'LabelControl162
        '
        Me.LabelControl162.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl162.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl162.Appearance.Options.UseFont = True
        Me.LabelControl162.Appearance.Options.UseForeColor = True
        Me.LabelControl162.Appearance.Options.UseTextOptions = True
        Me.LabelControl162.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl162.Location = New System.Drawing.Point(11, 120)
        Me.LabelControl162.Name = "LabelControl162"
        Me.LabelControl162.Size = New System.Drawing.Size(144, 13)
        Me.LabelControl162.TabIndex = 178
        Me.LabelControl162.Text = "Otorisasi Refund Lebih dari 2x"
        '
        'cboOtorisasiRefund2x
        '
        Me.cboOtorisasiRefund2x.EditValue = "Tidak"
        Me.cboOtorisasiRefund2x.Location = New System.Drawing.Point(230, 117)
        Me.cboOtorisasiRefund2x.Name = "cboOtorisasiRefund2x"
        Me.cboOtorisasiRefund2x.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboOtorisasiRefund2x.Properties.Appearance.Options.UseFont = True
        Me.cboOtorisasiRefund2x.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboOtorisasiRefund2x.Properties.Items.AddRange(New Object() {"Ya", "Tidak"})
        Me.cboOtorisasiRefund2x.Properties.MaxLength = 20
        Me.cboOtorisasiRefund2x.Size = New System.Drawing.Size(51, 20)
        Me.cboOtorisasiRefund2x.TabIndex = 179
        Me.cboOtorisasiRefund2x.TabStop = False
        '
        'LabelControl161
        '
        Me.LabelControl161.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl161.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl161.Appearance.Options.UseFont = True
        Me.LabelControl161.Appearance.Options.UseForeColor = True
        Me.LabelControl161.Location = New System.Drawing.Point(220, 119)
        Me.LabelControl161.Name = "LabelControl161"

    End Sub

End Class
