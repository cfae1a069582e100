Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParameterSystem))
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Appearance.Options.UseTextOptions = True
        Me.LabelControl6.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(205, 38)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(79, 20)
        Me.LabelControl6.TabIndex = 13
        Me.LabelControl6.Text = "Prefiks"
        '
        'txtP5
        '
        Me.txtP5.Enabled = False
        Me.txtP5.Location = New System.Drawing.Point(205, 176)
        Me.txtP5.Name = "txtP5"
        Me.txtP5.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP5.Properties.Appearance.Options.UseFont = True
        Me.txtP5.Properties.MaxLength = 20
        Me.txtP5.Properties.ReadOnly = True
        Me.txtP5.Size = New System.Drawing.Size(79, 24)
        Me.txtP5.TabIndex = 25
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Appearance.Options.UseTextOptions = True
        Me.LabelControl8.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(287, 38)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(79, 20)
        Me.LabelControl8.TabIndex = 14
        Me.LabelControl8.Text = "No"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Appearance.Options.UseTextOptions = True
        Me.LabelControl14.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl14.Location = New System.Drawing.Point(27, 183)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(128, 18)
        Me.LabelControl14.TabIndex = 26
        Me.LabelControl14.Text = "Refund Pembelian :"
        '
        'txtNo2
        '
        Me.txtNo2.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo2.Location = New System.Drawing.Point(287, 92)
        Me.txtNo2.Name = "txtNo2"
        Me.txtNo2.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo2.Properties.Appearance.Options.UseFont = True
        Me.txtNo2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo2.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo2.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo2.Properties.MaxLength = 5
        Me.txtNo2.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo2.Properties.NullText = "0"
        Me.txtNo2.Size = New System.Drawing.Size(79, 24)
        Me.txtNo2.TabIndex = 18
        Me.txtNo2.TabStop = False
        '
        'txtNo5
        '
        Me.txtNo5.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo5.Location = New System.Drawing.Point(287, 176)
        Me.txtNo5.Name = "txtNo5"
        Me.txtNo5.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo5.Properties.Appearance.Options.UseFont = True
        Me.txtNo5.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo5.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo5.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo5.Properties.MaxLength = 5
        Me.txtNo5.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo5.Properties.NullText = "0"
        Me.txtNo5.Size = New System.Drawing.Size(79, 24)
        Me.txtNo5.TabIndex = 27
        Me.txtNo5.TabStop = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Appearance.Options.UseTextOptions = True
        Me.LabelControl9.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl9.Location = New System.Drawing.Point(27, 127)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(118, 18)
        Me.LabelControl9.TabIndex = 17
        Me.LabelControl9.Text = "Faktur Penjualan :"
        '
        'txtP4
        '
        Me.txtP4.Enabled = False
        Me.txtP4.Location = New System.Drawing.Point(205, 148)
        Me.txtP4.Name = "txtP4"
        Me.txtP4.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP4.Properties.Appearance.Options.UseFont = True
        Me.txtP4.Properties.MaxLength = 20
        Me.txtP4.Properties.ReadOnly = True
        Me.txtP4.Size = New System.Drawing.Size(79, 24)
        Me.txtP4.TabIndex = 22
        '
        'txtP2
        '
        Me.txtP2.Enabled = False
        Me.txtP2.Location = New System.Drawing.Point(205, 92)
        Me.txtP2.Name = "txtP2"
        Me.txtP2.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP2.Properties.Appearance.Options.UseFont = True
        Me.txtP2.Properties.MaxLength = 20
        Me.txtP2.Properties.ReadOnly = True
        Me.txtP2.Size = New System.Drawing.Size(79, 24)
        Me.txtP2.TabIndex = 16
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Appearance.Options.UseTextOptions = True
        Me.LabelControl11.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl11.Location = New System.Drawing.Point(27, 155)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(112, 18)
        Me.LabelControl11.TabIndex = 23
        Me.LabelControl11.Text = "Retur Penjualan :"
        '
        'txtNo3
        '
        Me.txtNo3.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo3.Location = New System.Drawing.Point(287, 120)
        Me.txtNo3.Name = "txtNo3"
        Me.txtNo3.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo3.Properties.Appearance.Options.UseFont = True
        Me.txtNo3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo3.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo3.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo3.Properties.MaxLength = 5
        Me.txtNo3.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo3.Properties.NullText = "0"
        Me.txtNo3.Size = New System.Drawing.Size(79, 24)
        Me.txtNo3.TabIndex = 21
        Me.txtNo3.TabStop = False
        '
        'txtNo4
        '
        Me.txtNo4.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtNo4.Location = New System.Drawing.Point(287, 148)
        Me.txtNo4.Name = "txtNo4"
        Me.txtNo4.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNo4.Properties.Appearance.Options.UseFont = True
        Me.txtNo4.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtNo4.Properties.EditValueChangedFiringMode = DevExpress.XtraEditors.Controls.EditValueChangedFiringMode.Default
        Me.txtNo4.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.txtNo4.Properties.MaxLength = 5
        Me.txtNo4.Properties.MaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtNo4.Properties.NullText = "0"
        Me.txtNo4.Size = New System.Drawing.Size(79, 24)
        Me.txtNo4.TabIndex = 24
        Me.txtNo4.TabStop = False
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Appearance.Options.UseTextOptions = True
        Me.LabelControl10.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl10.Location = New System.Drawing.Point(27, 99)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(117, 18)
        Me.LabelControl10.TabIndex = 20
        Me.LabelControl10.Text = "Retur Pembelian :"
        '
        'txtP3
        '
        Me.txtP3.Enabled = False
        Me.txtP3.Location = New System.Drawing.Point(205, 120)
        Me.txtP3.Name = "txtP3"
        Me.txtP3.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtP3.Properties.Appearance.Options.UseFont = True
        Me.txtP3.Properties.MaxLength = 20
        Me.txtP3.Properties.ReadOnly = True
        Me.txtP3.Size = New System.Drawing.Size(79, 24)
        Me.txtP3.TabIndex = 19
        '
        'XtraTabPage6
        '
        Me.XtraTabPage6.Controls.Add(Me.PictureEdit4)
        Me.XtraTabPage6.Controls.Add(Me.PictureEdit3)
        Me.XtraTabPage6.Name = "XtraTabPage6"
        Me.XtraTabPage6.PageVisible = False
        Me.XtraTabPage6.Size = New System.Drawing.Size(853, 495)
        Me.XtraTabPage6.Text = "Gambar Login"
        '
        'PictureEdit4
        '
        Me.PictureEdit4.EditValue = CType(resources.GetObject("PictureEdit4.EditValue"), Object)
        Me.PictureEdit4.Location = New System.Drawing.Point(589, 86)
        Me.PictureEdit4.Name = "PictureEdit4"
        Me.PictureEdit4.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit4.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit4.Size = New System.Drawing.Size(94, 62)
        Me.PictureEdit4.TabIndex = 2
        Me.PictureEdit4.Visible = False
        '
        'PictureEdit3
        '
        Me.PictureEdit3.Location = New System.Drawing.Point(8, 8)
        Me.PictureEdit3.Name = "PictureEdit3"
        Me.PictureEdit3.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit3.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit3.Size = New System.Drawing.Size(498, 291)
        Me.PictureEdit3.TabIndex = 1
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.PictureEdit2)
        Me.XtraTabPage3.Controls.Add(Me.PictureEdit1)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.PageVisible = False
        Me.XtraTabPage3.Size = New System.Drawing.Size(853, 495)
        Me.XtraTabPage3.Text = "Gambar Depan"
        '
        'PictureEdit2
        '
        Me.PictureEdit2.EditValue = CType(resources.GetObject("PictureEdit2.EditValue"), Object)
        Me.PictureEdit2.Location = New System.Drawing.Point(23, 20)
        Me.PictureEdit2.Name = "PictureEdit2"
        Me.PictureEdit2.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit2.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit2.Size = New System.Drawing.Size(94, 62)
        Me.PictureEdit2.TabIndex = 1
        Me.PictureEdit2.Visible = False
        '
        'PictureEdit1
        '
        Me.PictureEdit1.Location = New System.Drawing.Point(0, 0)
        Me.PictureEdit1.Name = "PictureEdit1"
        Me.PictureEdit1.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit1.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit1.Size = New System.Drawing.Size(970, 495)
        Me.PictureEdit1.TabIndex = 0
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.LabelControl26)
        Me.XtraTabPage4.Controls.Add(Me.txtReportF)
        Me.XtraTabPage4.Controls.Add(Me.txtReportH)
        Me.XtraTabPage4.Controls.Add(Me.LabelControl25)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.PageVisible = False
        Me.XtraTabPage4.Size = New System.Drawing.Size(853, 495)
        Me.XtraTabPage4.Text = "Report"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.Options.UseForeColor = True
        Me.LabelControl26.Appearance.Options.UseTextOptions = True
        Me.LabelControl26.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl26.Location = New System.Drawing.Point(23, 57)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(101, 18)
        Me.LabelControl26.TabIndex = 8
        Me.LabelControl26.Text = "Report Footer :"
        '
        'txtReportF
        '
        Me.txtReportF.Location = New System.Drawing.Point(150, 54)
        Me.txtReportF.Name = "txtReportF"
        Me.txtReportF.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportF.Properties.Appearance.Options.UseFont = True
        Me.txtReportF.Properties.MaxLength = 50
        Me.txtReportF.Size = New System.Drawing.Size(382, 24)
        Me.txtReportF.TabIndex = 6
        '
        'txtReportH
        '
        Me.txtReportH.Location = New System.Drawing.Point(150, 23)
        Me.txtReportH.Name = "txtReportH"
        Me.txtReportH.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReportH.Properties.Appearance.Options.UseFont = True
        Me.txtReportH.Properties.MaxLength = 50
        Me.txtReportH.Size = New System.Drawing.Size(382, 24)
        Me.txtReportH.TabIndex = 5
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.Options.UseForeColor = True
        Me.LabelControl25.Appearance.Options.UseTextOptions = True
        Me.LabelControl25.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl25.Location = New System.Drawing.Point(23, 26)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(105, 18)
        Me.LabelControl25.TabIndex = 7
        Me.LabelControl25.Text = "Report Header :"
        '
        'XtraTabPage7
        '
        Me.XtraTabPage7.Name = "XtraTabPage7"
        Me.XtraTabPage7.Size = New System.Drawing.Size(853, 495)
        Me.XtraTabPage7.Text = "E-Mail"
        '
        'cboTampilDiscPajakLain2
        '
        Me.cboTampilDiscPajakLain2.EditValue = "Tidak"
        Me.cboTampilDiscPajakLain2.Location = New System.Drawing.Point(181, 29)
        Me.cboTampilDiscPajakLain2.Name = "cboTampilDiscPajakLain2"
        Me.cboTampilDiscPajakLain2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTampilDiscPajakLain2.Properties.Appearance.Options.UseFont = True
        Me.cboTampilDiscPajakLain2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTampilDiscPajakLain2.Properties.Items.AddRange(New Object() {"Tidak", "Ya"})
        Me.cboTampilDiscPajakLain2.Properties.MaxLength = 20
        Me.cboTampilDiscPajakLain2.Size = New System.Drawing.Size(51, 20)
        Me.cboTampilDiscPajakLain2.TabIndex = 70
        Me.cboTampilDiscPajakLain2.TabStop = False
        '
        'LabelControl69
        '
        Me.LabelControl69.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl69.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl69.Appearance.Options.UseFont = True
        Me.LabelControl69.Appearance.Options.UseForeColor = True
        Me.LabelControl69.Appearance.Options.UseTextOptions = True
        Me.LabelControl69.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl69.Location = New System.Drawing.Point(11, 31)
        Me.LabelControl69.Name = "LabelControl69"
        Me.LabelControl69.Size = New System.Drawing.Size(126, 13)
        Me.LabelControl69.TabIndex = 69
        Me.LabelControl69.Text = "Tampil Diskon,Pajak,Lain2 "
        '
        'GroupControl5
        '
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl5.Controls.Add(Me.LabelControl51)
        Me.GroupControl5.Controls.Add(Me.LabelControl50)
        Me.GroupControl5.Controls.Add(Me.cboAuthorized1)
        Me.GroupControl5.Controls.Add(Me.LabelControl30)
        Me.GroupControl5.Controls.Add(Me.cboAuthorized2)
        Me.GroupControl5.Controls.Add(Me.cboAuthorized3)
        Me.GroupControl5.Location = New System.Drawing.Point(484, 62)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(209, 98)
        Me.GroupControl5.TabIndex = 31
        Me.GroupControl5.Text = "Otorisasi Level "
        '
        'LabelControl51
        '
        Me.LabelControl51.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl51.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl51.Appearance.Options.UseFont = True
        Me.LabelControl51.Appearance.Options.UseForeColor = True
        Me.LabelControl51.Appearance.Options.UseTextOptions = True
        Me.LabelControl51.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl51.Location = New System.Drawing.Point(11, 73)
        Me.LabelControl51.Name = "LabelControl51"
        Me.LabelControl51.Size = New System.Drawing.Size(10, 13)
        Me.LabelControl51.TabIndex = 32
        Me.LabelControl51.Text = "3."
        '
        'LabelControl50
        '
        Me.LabelControl50.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl50.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl50.Appearance.Options.UseFont = True
        Me.LabelControl50.Appearance.Options.UseForeColor = True
        Me.LabelControl50.Appearance.Options.UseTextOptions = True
        Me.LabelControl50.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl50.Location = New System.Drawing.Point(11, 51)
        Me.LabelControl50.Name = "LabelControl50"
        Me.LabelControl50.Size = New System.Drawing.Size(10, 13)
        Me.LabelControl50.TabIndex = 31
        Me.LabelControl50.Text = "2."
        '
        'cboAuthorized1
        '
        Me.cboAuthorized1.Location = New System.Drawing.Point(32, 26)
        Me.cboAuthorized1.Name = "cboAuthorized1"
        Me.cboAuthorized1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAuthorized1.Properties.Appearance.Options.UseFont = True
        Me.cboAuthorized1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAuthorized1.Properties.MaxLength = 20
        Me.cboAuthorized1.Size = New System.Drawing.Size(161, 20)
        Me.cboAuthorized1.TabIndex = 24
        Me.cboAuthorized1.TabStop = False
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl30.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl30.Appearance.Options.UseFont = True
        Me.LabelControl30.Appearance.Options.UseForeColor = True
        Me.LabelControl30.Appearance.Options.UseTextOptions = True
        Me.LabelControl30.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl30.Location = New System.Drawing.Point(11, 30)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(10, 13)
        Me.LabelControl30.TabIndex = 25
        Me.LabelControl30.Text = "1."
        '
        'cboAuthorized2
        '
        Me.cboAuthorized2.Location = New System.Drawing.Point(32, 48)
        Me.cboAuthorized2.Name = "cboAuthorized2"
        Me.cboAuthorized2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAuthorized2.Properties.Appearance.Options.UseFont = True
        Me.cboAuthorized2.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAuthorized2.Properties.MaxLength = 20
        Me.cboAuthorized2.Size = New System.Drawing.Size(161, 20)
        Me.cboAuthorized2.TabIndex = 29
        Me.cboAuthorized2.TabStop = False
        '
        'cboAuthorized3
        '
        Me.cboAuthorized3.Location = New System.Drawing.Point(32, 70)
        Me.cboAuthorized3.Name = "cboAuthorized3"
        Me.cboAuthorized3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAuthorized3.Properties.Appearance.Options.UseFont = True
        Me.cboAuthorized3.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboAuthorized3.Properties.MaxLength = 20
        Me.cboAuthorized3.Size = New System.Drawing.Size(161, 20)
        Me.cboAuthorized3.TabIndex = 30
        Me.cboAuthorized3.TabStop = False
        '
        'txtNamaPelangganUmum
        '
        Me.txtNamaPelangganUmum.Location = New System.Drawing.Point(513, 71)
        Me.txtNamaPelangganUmum.Name = "txtNamaPelangganUmum"
        Me.txtNamaPelangganUmum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelangganUmum.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelangganUmum.Properties.MaxLength = 20
        Me.txtNamaPelangganUmum.Properties.ReadOnly = True
        Me.txtNamaPelangganUmum.Size = New System.Drawing.Size(216, 20)
        Me.txtNamaPelangganUmum.TabIndex = 74
        Me.txtNamaPelangganUmum.TabStop = False
        Me.txtNamaPelangganUmum.Visible = False
        '
        'txtPelangganUmum
        '
        Me.txtPelangganUmum.Location = New System.Drawing.Point(449, 68)
        Me.txtPelangganUmum.Name = "txtPelangganUmum"
        Me.txtPelangganUmum.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelangganUmum.Properties.Appearance.Options.UseFont = True
        Me.txtPelangganUmum.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelangganUmum.Properties.MaxLength = 20
        Me.txtPelangganUmum.Size = New System.Drawing.Size(60, 20)
        Me.txtPelangganUmum.TabIndex = 1
        Me.txtPelangganUmum.Visible = False
        '
        'LabelControl54
        '
        Me.LabelControl54.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl54.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl54.Appearance.Options.UseFont = True
        Me.LabelControl54.Appearance.Options.UseForeColor = True
        Me.LabelControl54.Appearance.Options.UseTextOptions = True
        Me.LabelControl54.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl54.Location = New System.Drawing.Point(279, 70)
        Me.LabelControl54.Name = "LabelControl54"
        Me.LabelControl54.Size = New System.Drawing.Size(83, 13)
        Me.LabelControl54.TabIndex = 72
        Me.LabelControl54.Text = "Pelanggan UMUM"
        Me.LabelControl54.Visible = False
        '
        'cboTglMundur
        '
        Me.cboTglMundur.EditValue = "Tidak Terbatas"
        Me.cboTglMundur.Location = New System.Drawing.Point(182, 48)
        Me.cboTglMundur.Name = "cboTglMundur"
        Me.cboTglMundur.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTglMundur.Properties.Appearance.Options.UseFont = True
        Me.cboTglMundur.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTglMundur.Properties.Items.AddRange(New Object() {"Tidak Terbatas", "Tidak Bisa Mundur Tanggal", "1", "2", "3", "4", "5", "6", "7"})
        Me.cboTglMundur.Properties.MaxLength = 20
        Me.cboTglMundur.Size = New System.Drawing.Size(150, 20)
        Me.cboTglMundur.TabIndex = 2
        '
        'LabelControl63
        '
        Me.LabelControl63.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl63.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl63.Appearance.Options.UseFont = True
        Me.LabelControl63.Appearance.Options.UseForeColor = True
        Me.LabelControl63.Appearance.Options.UseTextOptions = True
        Me.LabelControl63.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl63.Location = New System.Drawing.Point(12, 50)
        Me.LabelControl63.Name = "LabelControl63"
        Me.LabelControl63.Size = New System.Drawing.Size(77, 13)
        Me.LabelControl63.TabIndex = 64
        Me.LabelControl63.Text = "Tanggal Mundur"
        '
        'txtKota
        '
        Me.txtKota.EditValue = ""
        Me.txtKota.Location = New System.Drawing.Point(145, 103)
        Me.txtKota.Name = "txtKota"
        Me.txtKota.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKota.Properties.Appearance.Options.UseFont = True
        Me.txtKota.Properties.MaxLength = 30
        Me.txtKota.Size = New System.Drawing.Size(245, 20)
        Me.txtKota.TabIndex = 4
        '
        'LabelControl67
        '
        Me.LabelControl67.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl67.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl67.Appearance.Options.UseFont = True
        Me.LabelControl67.Appearance.Options.UseForeColor = True
        Me.LabelControl67.Appearance.Options.UseTextOptions = True
        Me.LabelControl67.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl67.Location = New System.Drawing.Point(15, 106)
        Me.LabelControl67.Name = "LabelControl67"
        Me.LabelControl67.Size = New System.Drawing.Size(22, 13)
        Me.LabelControl67.TabIndex = 34
        Me.LabelControl67.Text = "Kota"
        '
        'txtPrefiksKode
        '
        Me.txtPrefiksKode.EditValue = ""
        Me.txtPrefiksKode.Location = New System.Drawing.Point(295, 7)
        Me.txtPrefiksKode.Name = "txtPrefiksKode"
        Me.txtPrefiksKode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrefiksKode.Properties.Appearance.Options.UseFont = True
        Me.txtPrefiksKode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPrefiksKode.Properties.MaxLength = 8
        Me.txtPrefiksKode.Size = New System.Drawing.Size(95, 20)
        Me.txtPrefiksKode.TabIndex = 0
        Me.txtPrefiksKode.Visible = False
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Appearance.Options.UseForeColor = True
        Me.LabelControl29.Location = New System.Drawing.Point(15, 10)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl29.TabIndex = 22
        Me.LabelControl29.Text = "Footer Penjualan"
        '
        'txtKodeCabang
        '
        Me.txtKodeCabang.Location = New System.Drawing.Point(145, 7)
        Me.txtKodeCabang.Name = "txtKodeCabang"
        Me.txtKodeCabang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeCabang.Properties.Appearance.Options.UseFont = True
        Me.txtKodeCabang.Properties.MaxLength = 2
        Me.txtKodeCabang.Properties.ReadOnly = True
        Me.txtKodeCabang.Size = New System.Drawing.Size(49, 20)
        Me.txtKodeCabang.TabIndex = 11
        Me.txtKodeCabang.TabStop = False
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl28.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl28.Appearance.Options.UseFont = True
        Me.LabelControl28.Appearance.Options.UseForeColor = True
        Me.LabelControl28.Appearance.Options.UseTextOptions = True
        Me.LabelControl28.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl28.Location = New System.Drawing.Point(15, 10)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(24, 13)
        Me.LabelControl28.TabIndex = 12
        Me.LabelControl28.Text = "Kode"
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(145, 151)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.Properties.Appearance.Options.UseFont = True
        Me.txtFax.Properties.MaxLength = 50
        Me.txtFax.Size = New System.Drawing.Size(382, 20)
        Me.txtFax.TabIndex = 6
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Appearance.Options.UseTextOptions = True
        Me.LabelControl1.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl1.Location = New System.Drawing.Point(15, 154)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(18, 13)
        Me.LabelControl1.TabIndex = 10
        Me.LabelControl1.Text = "Fax"
        '
        'txtNama
        '
        Me.txtNama.Location = New System.Drawing.Point(145, 31)
        Me.txtNama.Name = "txtNama"
        Me.txtNama.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNama.Properties.Appearance.Options.UseFont = True
        Me.txtNama.Properties.MaxLength = 30
        Me.txtNama.Size = New System.Drawing.Size(245, 20)
        Me.txtNama.TabIndex = 1
        '
        'txtTelp
        '
        Me.txtTelp.Location = New System.Drawing.Point(145, 127)
        Me.txtTelp.Name = "txtTelp"
        Me.txtTelp.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTelp.Properties.Appearance.Options.UseFont = True
        Me.txtTelp.Properties.MaxLength = 50
        Me.txtTelp.Size = New System.Drawing.Size(382, 20)
        Me.txtTelp.TabIndex = 5
        '
        'txtAL2
        '
        Me.txtAL2.Location = New System.Drawing.Point(145, 79)
        Me.txtAL2.Name = "txtAL2"
        Me.txtAL2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAL2.Properties.Appearance.Options.UseFont = True
        Me.txtAL2.Properties.MaxLength = 50
        Me.txtAL2.Size = New System.Drawing.Size(382, 20)
        Me.txtAL2.TabIndex = 3
        '
        'txtAL1
        '
        Me.txtAL1.Location = New System.Drawing.Point(145, 55)
        Me.txtAL1.Name = "txtAL1"
        Me.txtAL1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAL1.Properties.Appearance.Options.UseFont = True
        Me.txtAL1.Properties.MaxLength = 50
        Me.txtAL1.Size = New System.Drawing.Size(382, 20)
        Me.txtAL1.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Appearance.Options.UseTextOptions = True
        Me.LabelControl2.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl2.Location = New System.Drawing.Point(15, 34)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(27, 13)
        Me.LabelControl2.TabIndex = 2
        Me.LabelControl2.Text = "Nama"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Appearance.Options.UseTextOptions = True
        Me.LabelControl5.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl5.Location = New System.Drawing.Point(15, 130)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(32, 13)
        Me.LabelControl5.TabIndex = 8
        Me.LabelControl5.Text = "Telpon"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Appearance.Options.UseTextOptions = True
        Me.LabelControl3.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl3.Location = New System.Drawing.Point(15, 58)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(33, 13)
        Me.LabelControl3.TabIndex = 4
        Me.LabelControl3.Text = "Alamat"
        '
        'txtFakturFooter
        '
        Me.txtFakturFooter.Location = New System.Drawing.Point(145, 7)
        Me.txtFakturFooter.Name = "txtFakturFooter"
        Me.txtFakturFooter.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFakturFooter.Properties.Appearance.Options.UseFont = True
        Me.txtFakturFooter.Properties.MaxLength = 500
        Me.txtFakturFooter.Size = New System.Drawing.Size(382, 57)
        Me.txtFakturFooter.TabIndex = 7
        '
        'txtBackupPath
        '
        Me.txtBackupPath.Location = New System.Drawing.Point(126, 26)
        Me.txtBackupPath.Name = "txtBackupPath"
        Me.txtBackupPath.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBackupPath.Properties.Appearance.Options.UseFont = True
        Me.txtBackupPath.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtBackupPath.Size = New System.Drawing.Size(335, 20)
        Me.txtBackupPath.TabIndex = 0
        '
        'LabelControl61
        '
        Me.LabelControl61.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl61.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl61.Appearance.Options.UseFont = True
        Me.LabelControl61.Appearance.Options.UseForeColor = True
        Me.LabelControl61.Location = New System.Drawing.Point(13, 29)
        Me.LabelControl61.Name = "LabelControl61"
        Me.LabelControl61.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl61.TabIndex = 76
        Me.LabelControl61.Text = "Backup Path"
        '
        'GroupControl8
        '
        Me.GroupControl8.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl8.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl8.AppearanceCaption.Options.UseFont = True
        Me.GroupControl8.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl8.Controls.Add(Me.txtEmailCC)
        Me.GroupControl8.Controls.Add(Me.LabelControl60)
        Me.GroupControl8.Controls.Add(Me.txtEmailPort)
        Me.GroupControl8.Controls.Add(Me.LabelControl59)
        Me.GroupControl8.Controls.Add(Me.chkEmailDefault)
        Me.GroupControl8.Controls.Add(Me.txtEmailDomain)
        Me.GroupControl8.Controls.Add(Me.LabelControl58)
        Me.GroupControl8.Controls.Add(Me.txtEmailPassword)
    End Sub

End Class
