Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart12()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParameterSystem))
        Me.LabelControl111.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl111.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl111.Appearance.Options.UseFont = True
        Me.LabelControl111.Appearance.Options.UseForeColor = True
        Me.LabelControl111.Location = New System.Drawing.Point(116, 29)
        Me.LabelControl111.Name = "LabelControl111"
        Me.LabelControl111.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl111.TabIndex = 93
        Me.LabelControl111.Text = ":"
        '
        'LabelControl135
        '
        Me.LabelControl135.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl135.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl135.Appearance.Options.UseFont = True
        Me.LabelControl135.Appearance.Options.UseForeColor = True
        Me.LabelControl135.Location = New System.Drawing.Point(335, 500)
        Me.LabelControl135.Name = "LabelControl135"
        Me.LabelControl135.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl135.TabIndex = 105
        Me.LabelControl135.Text = ":"
        Me.LabelControl135.Visible = False
        '
        'txtPelangganSendiri
        '
        Me.txtPelangganSendiri.Location = New System.Drawing.Point(345, 498)
        Me.txtPelangganSendiri.Name = "txtPelangganSendiri"
        Me.txtPelangganSendiri.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelangganSendiri.Properties.Appearance.Options.UseFont = True
        Me.txtPelangganSendiri.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelangganSendiri.Properties.MaxLength = 20
        Me.txtPelangganSendiri.Size = New System.Drawing.Size(60, 20)
        Me.txtPelangganSendiri.TabIndex = 102
        Me.txtPelangganSendiri.Visible = False
        '
        'txtNamaPelangganSendiri
        '
        Me.txtNamaPelangganSendiri.Location = New System.Drawing.Point(408, 498)
        Me.txtNamaPelangganSendiri.Name = "txtNamaPelangganSendiri"
        Me.txtNamaPelangganSendiri.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelangganSendiri.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelangganSendiri.Properties.MaxLength = 20
        Me.txtNamaPelangganSendiri.Properties.ReadOnly = True
        Me.txtNamaPelangganSendiri.Size = New System.Drawing.Size(216, 20)
        Me.txtNamaPelangganSendiri.TabIndex = 104
        Me.txtNamaPelangganSendiri.TabStop = False
        Me.txtNamaPelangganSendiri.Visible = False
        '
        'LabelControl136
        '
        Me.LabelControl136.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl136.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl136.Appearance.Options.UseFont = True
        Me.LabelControl136.Appearance.Options.UseForeColor = True
        Me.LabelControl136.Appearance.Options.UseTextOptions = True
        Me.LabelControl136.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl136.Location = New System.Drawing.Point(175, 500)
        Me.LabelControl136.Name = "LabelControl136"
        Me.LabelControl136.Size = New System.Drawing.Size(111, 13)
        Me.LabelControl136.TabIndex = 103
        Me.LabelControl136.Text = "Pelanggan Toko Sendiri"
        Me.LabelControl136.Visible = False
        '
        'BackstageViewClientControl3
        '
        Me.BackstageViewClientControl3.Controls.Add(Me.GroupControl8)
        Me.BackstageViewClientControl3.Location = New System.Drawing.Point(137, 0)
        Me.BackstageViewClientControl3.Name = "BackstageViewClientControl3"
        Me.BackstageViewClientControl3.Size = New System.Drawing.Size(1213, 690)
        Me.BackstageViewClientControl3.TabIndex = 2
        '
        'BackstageViewClientControl7
        '
        Me.BackstageViewClientControl7.Controls.Add(Me.GroupControl23)
        Me.BackstageViewClientControl7.Controls.Add(Me.GroupControl22)
        Me.BackstageViewClientControl7.Controls.Add(Me.GroupControl21)
        Me.BackstageViewClientControl7.Location = New System.Drawing.Point(137, 0)
        Me.BackstageViewClientControl7.Name = "BackstageViewClientControl7"
        Me.BackstageViewClientControl7.Size = New System.Drawing.Size(1213, 690)
        Me.BackstageViewClientControl7.TabIndex = 7
        '
        'GroupControl23
        '
        Me.GroupControl23.Controls.Add(Me.txtKopBawahLogistik)
        Me.GroupControl23.Location = New System.Drawing.Point(9, 194)
        Me.GroupControl23.Name = "GroupControl23"
        Me.GroupControl23.Size = New System.Drawing.Size(806, 93)
        Me.GroupControl23.TabIndex = 34
        Me.GroupControl23.Text = "Keterangan dibawah Invoice"
        '
        'txtKopBawahLogistik
        '
        Me.txtKopBawahLogistik.Location = New System.Drawing.Point(5, 27)
        Me.txtKopBawahLogistik.Name = "txtKopBawahLogistik"
        Me.txtKopBawahLogistik.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKopBawahLogistik.Properties.Appearance.Options.UseFont = True
        Me.txtKopBawahLogistik.Properties.Appearance.Options.UseTextOptions = True
        Me.txtKopBawahLogistik.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtKopBawahLogistik.Size = New System.Drawing.Size(795, 57)
        Me.txtKopBawahLogistik.TabIndex = 98
        '
        'GroupControl22
        '
        Me.GroupControl22.Controls.Add(Me.SimpleButton3)
        Me.GroupControl22.Controls.Add(Me.PictureEdit9)
        Me.GroupControl22.Controls.Add(Me.PictureEdit10)
        Me.GroupControl22.Location = New System.Drawing.Point(9, 8)
        Me.GroupControl22.Name = "GroupControl22"
        Me.GroupControl22.Size = New System.Drawing.Size(806, 180)
        Me.GroupControl22.TabIndex = 33
        Me.GroupControl22.Text = "Logo Atas Invoice"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.ImageOptions.Image = CType(resources.GetObject("SimpleButton3.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton3.Location = New System.Drawing.Point(5, 152)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(94, 23)
        Me.SimpleButton3.TabIndex = 31
        Me.SimpleButton3.Text = "Cari Gambar"
        '
        'PictureEdit9
        '
        Me.PictureEdit9.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit9.EditValue = CType(resources.GetObject("PictureEdit9.EditValue"), Object)
        Me.PictureEdit9.Location = New System.Drawing.Point(12, 37)
        Me.PictureEdit9.Name = "PictureEdit9"
        Me.PictureEdit9.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureEdit9.Properties.Appearance.Options.UseFont = True
        Me.PictureEdit9.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit9.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit9.Size = New System.Drawing.Size(175, 41)
        Me.PictureEdit9.TabIndex = 30
        Me.PictureEdit9.Visible = False
        '
        'PictureEdit10
        '
        Me.PictureEdit10.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit10.Location = New System.Drawing.Point(5, 24)
        Me.PictureEdit10.Name = "PictureEdit10"
        Me.PictureEdit10.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureEdit10.Properties.Appearance.Options.UseFont = True
        Me.PictureEdit10.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit10.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit10.Size = New System.Drawing.Size(795, 125)
        Me.PictureEdit10.TabIndex = 29
        '
        'GroupControl21
        '
        Me.GroupControl21.Controls.Add(Me.txtFooterLogistik2)
        Me.GroupControl21.Controls.Add(Me.LabelControl277)
        Me.GroupControl21.Controls.Add(Me.LabelControl278)
        Me.GroupControl21.Controls.Add(Me.txtFooterLogistik1)
        Me.GroupControl21.Controls.Add(Me.LabelControl275)
        Me.GroupControl21.Controls.Add(Me.LabelControl276)
        Me.GroupControl21.Location = New System.Drawing.Point(9, 293)
        Me.GroupControl21.Name = "GroupControl21"
        Me.GroupControl21.Size = New System.Drawing.Size(806, 293)
        Me.GroupControl21.TabIndex = 0
        Me.GroupControl21.Text = "Footer Invoice"
        '
        'txtFooterLogistik2
        '
        Me.txtFooterLogistik2.Location = New System.Drawing.Point(142, 197)
        Me.txtFooterLogistik2.Name = "txtFooterLogistik2"
        Me.txtFooterLogistik2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooterLogistik2.Properties.Appearance.Options.UseFont = True
        Me.txtFooterLogistik2.Size = New System.Drawing.Size(658, 90)
        Me.txtFooterLogistik2.TabIndex = 95
        '
        'LabelControl277
        '
        Me.LabelControl277.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl277.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl277.Appearance.Options.UseFont = True
        Me.LabelControl277.Appearance.Options.UseForeColor = True
        Me.LabelControl277.Location = New System.Drawing.Point(12, 200)
        Me.LabelControl277.Name = "LabelControl277"
        Me.LabelControl277.Size = New System.Drawing.Size(110, 13)
        Me.LabelControl277.TabIndex = 96
        Me.LabelControl277.Text = "Footer Logistik 2 (Bold)"
        '
        'LabelControl278
        '
        Me.LabelControl278.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl278.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl278.Appearance.Options.UseFont = True
        Me.LabelControl278.Appearance.Options.UseForeColor = True
        Me.LabelControl278.Location = New System.Drawing.Point(129, 200)
        Me.LabelControl278.Name = "LabelControl278"
        Me.LabelControl278.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl278.TabIndex = 97
        Me.LabelControl278.Text = ":"
        '
        'txtFooterLogistik1
        '
        Me.txtFooterLogistik1.Location = New System.Drawing.Point(142, 25)
        Me.txtFooterLogistik1.Name = "txtFooterLogistik1"
        Me.txtFooterLogistik1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooterLogistik1.Properties.Appearance.Options.UseFont = True
        Me.txtFooterLogistik1.Size = New System.Drawing.Size(658, 169)
        Me.txtFooterLogistik1.TabIndex = 92
        '
        'LabelControl275
        '
        Me.LabelControl275.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl275.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl275.Appearance.Options.UseFont = True
        Me.LabelControl275.Appearance.Options.UseForeColor = True
        Me.LabelControl275.Location = New System.Drawing.Point(12, 28)
        Me.LabelControl275.Name = "LabelControl275"
        Me.LabelControl275.Size = New System.Drawing.Size(79, 13)
        Me.LabelControl275.TabIndex = 93
        Me.LabelControl275.Text = "Footer Logistik 1"
        '
        'LabelControl276
        '
        Me.LabelControl276.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl276.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl276.Appearance.Options.UseFont = True
        Me.LabelControl276.Appearance.Options.UseForeColor = True
        Me.LabelControl276.Location = New System.Drawing.Point(129, 28)
        Me.LabelControl276.Name = "LabelControl276"
        Me.LabelControl276.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl276.TabIndex = 94
        Me.LabelControl276.Text = ":"
        '
        'BackstageViewClientControl5
        '
        Me.BackstageViewClientControl5.Controls.Add(Me.PanelControl6)
        Me.BackstageViewClientControl5.Location = New System.Drawing.Point(137, 0)
        Me.BackstageViewClientControl5.Name = "BackstageViewClientControl5"
        Me.BackstageViewClientControl5.Size = New System.Drawing.Size(1213, 690)
        Me.BackstageViewClientControl5.TabIndex = 4
        '
        'PanelControl6
        '
        Me.PanelControl6.Controls.Add(Me.txtRumusRandomCode)
        Me.PanelControl6.Controls.Add(Me.LabelControl152)
        Me.PanelControl6.Controls.Add(Me.cboRandomCode)
        Me.PanelControl6.Controls.Add(Me.PictureEdit5)
        Me.PanelControl6.Location = New System.Drawing.Point(7, 6)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(627, 256)
        Me.PanelControl6.TabIndex = 0
        '
        'txtRumusRandomCode
        '
        Me.txtRumusRandomCode.EditValue = ""
        Me.txtRumusRandomCode.Location = New System.Drawing.Point(5, 218)
        Me.txtRumusRandomCode.Name = "txtRumusRandomCode"
        Me.txtRumusRandomCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRumusRandomCode.Properties.Appearance.Options.UseFont = True
        Me.txtRumusRandomCode.Properties.ReadOnly = True
        Me.txtRumusRandomCode.Size = New System.Drawing.Size(616, 32)
        Me.txtRumusRandomCode.TabIndex = 16
        '
        'LabelControl152
        '
        Me.LabelControl152.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl152.Appearance.Options.UseFont = True
        Me.LabelControl152.Location = New System.Drawing.Point(6, 184)
        Me.LabelControl152.Name = "LabelControl152"
        Me.LabelControl152.Size = New System.Drawing.Size(125, 25)
        Me.LabelControl152.TabIndex = 4
        Me.LabelControl152.Text = "Tipe Rumus :"
        '
        'cboRandomCode
        '
        Me.cboRandomCode.Location = New System.Drawing.Point(137, 186)
        Me.cboRandomCode.Name = "cboRandomCode"
        Me.cboRandomCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRandomCode.Properties.Appearance.Options.UseFont = True
        Me.cboRandomCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRandomCode.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2", CType(1, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("3", CType(2, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("4", CType(3, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("5", CType(4, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("6", CType(5, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("7", CType(6, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("8", CType(7, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("9", CType(8, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("10", CType(9, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("11", CType(11, Short), -1)})
        Me.cboRandomCode.Size = New System.Drawing.Size(72, 26)
        Me.cboRandomCode.TabIndex = 3
        '
        'PictureEdit5
        '
        Me.PictureEdit5.EditValue = CType(resources.GetObject("PictureEdit5.EditValue"), Object)
        Me.PictureEdit5.Location = New System.Drawing.Point(5, 5)
        Me.PictureEdit5.Name = "PictureEdit5"
        Me.PictureEdit5.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit5.Size = New System.Drawing.Size(616, 140)
        Me.PictureEdit5.TabIndex = 0
        '
        'BackstageViewClientControl4
        '
        Me.BackstageViewClientControl4.Controls.Add(Me.GroupControl18)
        Me.BackstageViewClientControl4.Location = New System.Drawing.Point(137, 0)
        Me.BackstageViewClientControl4.Name = "BackstageViewClientControl4"
        Me.BackstageViewClientControl4.Size = New System.Drawing.Size(1213, 690)
        Me.BackstageViewClientControl4.TabIndex = 6
        '
        'GroupControl18
        '
        Me.GroupControl18.Controls.Add(Me.LabelControl235)
        Me.GroupControl18.Controls.Add(Me.txtJF8)
        Me.GroupControl18.Controls.Add(Me.LabelControl236)
        Me.GroupControl18.Controls.Add(Me.LabelControl237)
        Me.GroupControl18.Controls.Add(Me.txtJF7)
        Me.GroupControl18.Controls.Add(Me.LabelControl238)
        Me.GroupControl18.Controls.Add(Me.LabelControl239)
        Me.GroupControl18.Controls.Add(Me.txtJF6)
        Me.GroupControl18.Controls.Add(Me.LabelControl240)
        Me.GroupControl18.Controls.Add(Me.LabelControl241)
        Me.GroupControl18.Controls.Add(Me.txtJF5)
        Me.GroupControl18.Controls.Add(Me.LabelControl242)
        Me.GroupControl18.Controls.Add(Me.LabelControl233)
        Me.GroupControl18.Controls.Add(Me.txtJF4)
        Me.GroupControl18.Controls.Add(Me.LabelControl234)
        Me.GroupControl18.Controls.Add(Me.LabelControl231)
        Me.GroupControl18.Controls.Add(Me.txtJF3)
        Me.GroupControl18.Controls.Add(Me.LabelControl232)
        Me.GroupControl18.Controls.Add(Me.LabelControl229)
        Me.GroupControl18.Controls.Add(Me.txtJF2)
        Me.GroupControl18.Controls.Add(Me.LabelControl230)
        Me.GroupControl18.Controls.Add(Me.LabelControl227)
        Me.GroupControl18.Controls.Add(Me.txtJF1)
        Me.GroupControl18.Controls.Add(Me.LabelControl228)
        Me.GroupControl18.Location = New System.Drawing.Point(7, 6)
        Me.GroupControl18.Name = "GroupControl18"
        Me.GroupControl18.Size = New System.Drawing.Size(482, 227)
        Me.GroupControl18.TabIndex = 0
        Me.GroupControl18.Text = "Retur Service"
        '
        'LabelControl235
        '
        Me.LabelControl235.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl235.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl235.Appearance.Options.UseFont = True
        Me.LabelControl235.Appearance.Options.UseForeColor = True
        Me.LabelControl235.Appearance.Options.UseTextOptions = True
        Me.LabelControl235.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl235.Location = New System.Drawing.Point(12, 196)
        Me.LabelControl235.Name = "LabelControl235"
        Me.LabelControl235.Size = New System.Drawing.Size(91, 13)
        Me.LabelControl235.TabIndex = 109
        Me.LabelControl235.Text = "Ganti Uang Service"
        '
        'txtJF8
        '
        Me.txtJF8.EditValue = ""
        Me.txtJF8.Location = New System.Drawing.Point(156, 193)
        Me.txtJF8.Name = "txtJF8"
        Me.txtJF8.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJF8.Properties.Appearance.Options.UseFont = True
        Me.txtJF8.Properties.MaxLength = 50
        Me.txtJF8.Size = New System.Drawing.Size(312, 20)
        Me.txtJF8.TabIndex = 108
        '
        'LabelControl236
        '
        Me.LabelControl236.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl236.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl236.Appearance.Options.UseFont = True
        Me.LabelControl236.Appearance.Options.UseForeColor = True
        Me.LabelControl236.Location = New System.Drawing.Point(143, 196)
        Me.LabelControl236.Name = "LabelControl236"
        Me.LabelControl236.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl236.TabIndex = 110
        Me.LabelControl236.Text = ":"
        '
        'LabelControl237
        '
        Me.LabelControl237.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl237.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl237.Appearance.Options.UseFont = True
        Me.LabelControl237.Appearance.Options.UseForeColor = True
        Me.LabelControl237.Appearance.Options.UseTextOptions = True
        Me.LabelControl237.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl237.Location = New System.Drawing.Point(12, 173)
        Me.LabelControl237.Name = "LabelControl237"
        Me.LabelControl237.Size = New System.Drawing.Size(113, 13)
        Me.LabelControl237.TabIndex = 106
        Me.LabelControl237.Text = "Potong Nota Pelanggan"
        '
        'txtJF7
        '
        Me.txtJF7.EditValue = ""
        Me.txtJF7.Location = New System.Drawing.Point(156, 170)
        Me.txtJF7.Name = "txtJF7"
        Me.txtJF7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJF7.Properties.Appearance.Options.UseFont = True
        Me.txtJF7.Properties.MaxLength = 50
        Me.txtJF7.Size = New System.Drawing.Size(312, 20)
        Me.txtJF7.TabIndex = 105
        '
        'LabelControl238
        '
        Me.LabelControl238.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl238.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl238.Appearance.Options.UseFont = True
        Me.LabelControl238.Appearance.Options.UseForeColor = True
        Me.LabelControl238.Location = New System.Drawing.Point(143, 173)
        Me.LabelControl238.Name = "LabelControl238"
        Me.LabelControl238.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl238.TabIndex = 107
        Me.LabelControl238.Text = ":"
        '
        'LabelControl239
        '
        Me.LabelControl239.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl239.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl239.Appearance.Options.UseFont = True
        Me.LabelControl239.Appearance.Options.UseForeColor = True
        Me.LabelControl239.Appearance.Options.UseTextOptions = True
        Me.LabelControl239.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl239.Location = New System.Drawing.Point(12, 151)
        Me.LabelControl239.Name = "LabelControl239"
        Me.LabelControl239.Size = New System.Drawing.Size(116, 13)
        Me.LabelControl239.TabIndex = 103
        Me.LabelControl239.Text = "Ganti Service Pelanggan"
        '
        'txtJF6
        '
        Me.txtJF6.EditValue = ""
        Me.txtJF6.Location = New System.Drawing.Point(156, 148)
        Me.txtJF6.Name = "txtJF6"
        Me.txtJF6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJF6.Properties.Appearance.Options.UseFont = True
        Me.txtJF6.Properties.MaxLength = 50
        Me.txtJF6.Size = New System.Drawing.Size(312, 20)
        Me.txtJF6.TabIndex = 102
        '
        'LabelControl240
        '
        Me.LabelControl240.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl240.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl240.Appearance.Options.UseFont = True
        Me.LabelControl240.Appearance.Options.UseForeColor = True
        Me.LabelControl240.Location = New System.Drawing.Point(143, 151)
        Me.LabelControl240.Name = "LabelControl240"
        Me.LabelControl240.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl240.TabIndex = 104
        Me.LabelControl240.Text = ":"
        '
        'LabelControl241
        '
        Me.LabelControl241.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl241.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl241.Appearance.Options.UseFont = True
        Me.LabelControl241.Appearance.Options.UseForeColor = True
        Me.LabelControl241.Appearance.Options.UseTextOptions = True
        Me.LabelControl241.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl241.Location = New System.Drawing.Point(12, 129)
        Me.LabelControl241.Name = "LabelControl241"
        Me.LabelControl241.Size = New System.Drawing.Size(118, 13)
        Me.LabelControl241.TabIndex = 100
        Me.LabelControl241.Text = "Retur Service Pelanggan"
        '
        'txtJF5
        '
        Me.txtJF5.EditValue = ""
        Me.txtJF5.Location = New System.Drawing.Point(156, 126)
        Me.txtJF5.Name = "txtJF5"
        Me.txtJF5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJF5.Properties.Appearance.Options.UseFont = True
        Me.txtJF5.Properties.MaxLength = 50
        Me.txtJF5.Size = New System.Drawing.Size(312, 20)
        Me.txtJF5.TabIndex = 99
        '
        'LabelControl242
        '
        Me.LabelControl242.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl242.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl242.Appearance.Options.UseFont = True
        Me.LabelControl242.Appearance.Options.UseForeColor = True
        Me.LabelControl242.Location = New System.Drawing.Point(143, 129)
        Me.LabelControl242.Name = "LabelControl242"
        Me.LabelControl242.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl242.TabIndex = 101
        Me.LabelControl242.Text = ":"
        '
        'LabelControl233
        '
        Me.LabelControl233.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl233.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl233.Appearance.Options.UseFont = True
        Me.LabelControl233.Appearance.Options.UseForeColor = True
        Me.LabelControl233.Appearance.Options.UseTextOptions = True
        Me.LabelControl233.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl233.Location = New System.Drawing.Point(12, 98)
        Me.LabelControl233.Name = "LabelControl233"
        Me.LabelControl233.Size = New System.Drawing.Size(98, 13)
        Me.LabelControl233.TabIndex = 97
        Me.LabelControl233.Text = "Terima Uang Service"
        '
        'txtJF4
        '
        Me.txtJF4.EditValue = ""
        Me.txtJF4.Location = New System.Drawing.Point(156, 95)
        Me.txtJF4.Name = "txtJF4"
        Me.txtJF4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJF4.Properties.Appearance.Options.UseFont = True
        Me.txtJF4.Properties.MaxLength = 50
        Me.txtJF4.Size = New System.Drawing.Size(312, 20)
        Me.txtJF4.TabIndex = 96
        '
        'LabelControl234
        '
        Me.LabelControl234.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl234.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl234.Appearance.Options.UseFont = True
        Me.LabelControl234.Appearance.Options.UseForeColor = True
        Me.LabelControl234.Location = New System.Drawing.Point(143, 98)
        Me.LabelControl234.Name = "LabelControl234"
        Me.LabelControl234.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl234.TabIndex = 98
        Me.LabelControl234.Text = ":"
        '
        'LabelControl231
        '
        Me.LabelControl231.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl231.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl231.Appearance.Options.UseFont = True
        Me.LabelControl231.Appearance.Options.UseForeColor = True
        Me.LabelControl231.Appearance.Options.UseTextOptions = True
        Me.LabelControl231.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl231.Location = New System.Drawing.Point(12, 75)
        Me.LabelControl231.Name = "LabelControl231"
        Me.LabelControl231.Size = New System.Drawing.Size(101, 13)
        Me.LabelControl231.TabIndex = 94
        Me.LabelControl231.Text = "Potong Nota Supplier"
        '
        'txtJF3
        '
        Me.txtJF3.EditValue = ""
        Me.txtJF3.Location = New System.Drawing.Point(156, 72)
        Me.txtJF3.Name = "txtJF3"
        Me.txtJF3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJF3.Properties.Appearance.Options.UseFont = True
        Me.txtJF3.Properties.MaxLength = 50
        Me.txtJF3.Size = New System.Drawing.Size(312, 20)
        Me.txtJF3.TabIndex = 93
        '
        'LabelControl232
        '
        Me.LabelControl232.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl232.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl232.Appearance.Options.UseFont = True
        Me.LabelControl232.Appearance.Options.UseForeColor = True
        Me.LabelControl232.Location = New System.Drawing.Point(143, 75)
        Me.LabelControl232.Name = "LabelControl232"
        Me.LabelControl232.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl232.TabIndex = 95
        Me.LabelControl232.Text = ":"
        '
        'LabelControl229
        '
        Me.LabelControl229.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl229.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl229.Appearance.Options.UseFont = True
        Me.LabelControl229.Appearance.Options.UseForeColor = True
        Me.LabelControl229.Appearance.Options.UseTextOptions = True
        Me.LabelControl229.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl229.Location = New System.Drawing.Point(12, 53)
        Me.LabelControl229.Name = "LabelControl229"
        Me.LabelControl229.Size = New System.Drawing.Size(111, 13)
        Me.LabelControl229.TabIndex = 91
        Me.LabelControl229.Text = "Terima Service Supplier"
        '
        'txtJF2
        '
        Me.txtJF2.EditValue = ""
        Me.txtJF2.Location = New System.Drawing.Point(156, 50)
        Me.txtJF2.Name = "txtJF2"
        Me.txtJF2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJF2.Properties.Appearance.Options.UseFont = True
        Me.txtJF2.Properties.MaxLength = 50
        Me.txtJF2.Size = New System.Drawing.Size(312, 20)
        Me.txtJF2.TabIndex = 90
        '
        'LabelControl230
        '
        Me.LabelControl230.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl230.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl230.Appearance.Options.UseFont = True
        Me.LabelControl230.Appearance.Options.UseForeColor = True
        Me.LabelControl230.Location = New System.Drawing.Point(143, 53)
        Me.LabelControl230.Name = "LabelControl230"
        Me.LabelControl230.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl230.TabIndex = 92
        Me.LabelControl230.Text = ":"
        '
        'LabelControl227
        '
        Me.LabelControl227.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl227.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl227.Appearance.Options.UseFont = True
        Me.LabelControl227.Appearance.Options.UseForeColor = True
        Me.LabelControl227.Appearance.Options.UseTextOptions = True
        Me.LabelControl227.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl227.Location = New System.Drawing.Point(12, 31)
        Me.LabelControl227.Name = "LabelControl227"
        Me.LabelControl227.Size = New System.Drawing.Size(106, 13)
        Me.LabelControl227.TabIndex = 88
        Me.LabelControl227.Text = "Retur Service Supplier"
        '
        'txtJF1
        '
        Me.txtJF1.EditValue = ""
        Me.txtJF1.Location = New System.Drawing.Point(156, 28)
        Me.txtJF1.Name = "txtJF1"
        Me.txtJF1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtJF1.Properties.Appearance.Options.UseFont = True
        Me.txtJF1.Properties.MaxLength = 50
        Me.txtJF1.Size = New System.Drawing.Size(312, 20)
        Me.txtJF1.TabIndex = 87
        '
        'LabelControl228
        '
        Me.LabelControl228.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl228.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl228.Appearance.Options.UseFont = True
        Me.LabelControl228.Appearance.Options.UseForeColor = True
        Me.LabelControl228.Location = New System.Drawing.Point(143, 31)
        Me.LabelControl228.Name = "LabelControl228"
        Me.LabelControl228.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl228.TabIndex = 89
        Me.LabelControl228.Text = ":"
        '
        'BackstageViewClientControl8
        '
        Me.BackstageViewClientControl8.Controls.Add(Me.GroupControl26)
        Me.BackstageViewClientControl8.Controls.Add(Me.GroupControl25)
        Me.BackstageViewClientControl8.Location = New System.Drawing.Point(137, 0)
        Me.BackstageViewClientControl8.Name = "BackstageViewClientControl8"
        Me.BackstageViewClientControl8.Size = New System.Drawing.Size(1213, 690)
        Me.BackstageViewClientControl8.TabIndex = 8
        '
        'GroupControl26
        '
        Me.GroupControl26.Controls.Add(Me.cboSINK_MAP_GD)
        Me.GroupControl26.Controls.Add(Me.LabelControl317)
        Me.GroupControl26.Controls.Add(Me.LabelControl318)
        Me.GroupControl26.Controls.Add(Me.cboSINK_IMEI)
        Me.GroupControl26.Controls.Add(Me.LabelControl309)
        Me.GroupControl26.Controls.Add(Me.LabelControl310)
        Me.GroupControl26.Controls.Add(Me.cboSINK_MAP_BRG)
        Me.GroupControl26.Controls.Add(Me.LabelControl311)
        Me.GroupControl26.Controls.Add(Me.LabelControl312)
        Me.GroupControl26.Controls.Add(Me.cboSINK_MAP_CUST)
        Me.GroupControl26.Controls.Add(Me.LabelControl313)
        Me.GroupControl26.Controls.Add(Me.LabelControl314)
        Me.GroupControl26.Controls.Add(Me.cboSINK_MAP_SUPP)
        Me.GroupControl26.Controls.Add(Me.LabelControl315)
        Me.GroupControl26.Controls.Add(Me.LabelControl316)
        Me.GroupControl26.Location = New System.Drawing.Point(7, 229)
        Me.GroupControl26.Name = "GroupControl26"
        Me.GroupControl26.Size = New System.Drawing.Size(891, 147)
        Me.GroupControl26.TabIndex = 31
        Me.GroupControl26.Text = "SETTING PROSES SINKRONISASI"
        '
        'cboSINK_MAP_GD
        '
        Me.cboSINK_MAP_GD.EditValue = CType(0, Short)
        Me.cboSINK_MAP_GD.Location = New System.Drawing.Point(261, 96)
        Me.cboSINK_MAP_GD.Name = "cboSINK_MAP_GD"
        Me.cboSINK_MAP_GD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSINK_MAP_GD.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1. BUAT BARU DI DATABASE SERVER KALAU TIDAK DITEMUKAN ADA NAMA GUDANG YANG SAMA", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2. MAPPING GUDANG DI CABANG DENGAN SERVER", CType(1, Short), -1)})
        Me.cboSINK_MAP_GD.Size = New System.Drawing.Size(621, 20)
        Me.cboSINK_MAP_GD.TabIndex = 41
        '
        'LabelControl317
        '
        Me.LabelControl317.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl317.Appearance.Options.UseFont = True
        Me.LabelControl317.Location = New System.Drawing.Point(250, 97)
        Me.LabelControl317.Name = "LabelControl317"
        Me.LabelControl317.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl317.TabIndex = 40
        Me.LabelControl317.Text = ":"
        '
        'LabelControl318
        '
        Me.LabelControl318.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl318.Appearance.Options.UseFont = True
        Me.LabelControl318.Location = New System.Drawing.Point(12, 97)
        Me.LabelControl318.Name = "LabelControl318"
        Me.LabelControl318.Size = New System.Drawing.Size(172, 16)
        Me.LabelControl318.TabIndex = 39
        Me.LabelControl318.Text = "4. MAPPING MASTER GUDANG"
        '
        'cboSINK_IMEI
        '
        Me.cboSINK_IMEI.EditValue = CType(0, Short)
        Me.cboSINK_IMEI.Location = New System.Drawing.Point(261, 119)
        Me.cboSINK_IMEI.Name = "cboSINK_IMEI"
        Me.cboSINK_IMEI.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSINK_IMEI.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1. HARUS ADA IMEI MASUK (DARI PEMBELIAN ATAU STOCK AWAL ATAU RETUR PENJUALAN " &
        "DI DATABASE SERVER)", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2. TIDAK HARUS ADA IMEI MASUK (BERESIKO HISTORIS IMEI BISA TIDAK TERATUR)", CType(1, Short), -1)})
        Me.cboSINK_IMEI.Size = New System.Drawing.Size(621, 20)
        Me.cboSINK_IMEI.TabIndex = 38
        '
        'LabelControl309
        '
        Me.LabelControl309.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl309.Appearance.Options.UseFont = True
        Me.LabelControl309.Location = New System.Drawing.Point(250, 120)
        Me.LabelControl309.Name = "LabelControl309"
        Me.LabelControl309.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl309.TabIndex = 37
        Me.LabelControl309.Text = ":"
        '
        'LabelControl310
        '
        Me.LabelControl310.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl310.Appearance.Options.UseFont = True
        Me.LabelControl310.Location = New System.Drawing.Point(12, 120)
        Me.LabelControl310.Name = "LabelControl310"
        Me.LabelControl310.Size = New System.Drawing.Size(227, 16)
        Me.LabelControl310.TabIndex = 36
        Me.LabelControl310.Text = "5. BARANG DENGAN IMEI DI PENJUALAN"
        '
        'cboSINK_MAP_BRG
        '
        Me.cboSINK_MAP_BRG.EditValue = CType(0, Short)
        Me.cboSINK_MAP_BRG.Location = New System.Drawing.Point(261, 73)
        Me.cboSINK_MAP_BRG.Name = "cboSINK_MAP_BRG"
        Me.cboSINK_MAP_BRG.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSINK_MAP_BRG.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("1. BUAT BARU DI DATABASE SERVER KALAU TIDAK DITEMUKAN ADA NAMA BARANG YANG SAM" &
        "A", CType(0, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("2. MAPPING BARANG DI CABANG DENGAN SERVER", CType(1, Short), -1)})
        Me.cboSINK_MAP_BRG.Size = New System.Drawing.Size(621, 20)
        Me.cboSINK_MAP_BRG.TabIndex = 35
        '
        'LabelControl311
        '
        Me.LabelControl311.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl311.Appearance.Options.UseFont = True
        Me.LabelControl311.Location = New System.Drawing.Point(250, 74)
        Me.LabelControl311.Name = "LabelControl311"
        Me.LabelControl311.Size = New System.Drawing.Size(5, 16)
        Me.LabelControl311.TabIndex = 34
        Me.LabelControl311.Text = ":"
        '
        'LabelControl312
        '
        Me.LabelControl312.Appearance.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl312.Appearance.Options.UseFont = True
        Me.LabelControl312.Location = New System.Drawing.Point(12, 74)
        Me.LabelControl312.Name = "LabelControl312"
    End Sub
End Class
