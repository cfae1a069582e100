Partial Class frmParameterSystem
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParameterSystem))
        Me.GroupControl8.Controls.Add(Me.LabelControl57)
        Me.GroupControl8.Controls.Add(Me.txtEmailPengirim)
        Me.GroupControl8.Controls.Add(Me.LabelControl56)
        Me.GroupControl8.Controls.Add(Me.txtEmailPenerima)
        Me.GroupControl8.Controls.Add(Me.LabelControl55)
        Me.GroupControl8.Location = New System.Drawing.Point(7, 6)
        Me.GroupControl8.Name = "GroupControl8"
        Me.GroupControl8.Size = New System.Drawing.Size(399, 215)
        Me.GroupControl8.TabIndex = 0
        Me.GroupControl8.Text = "E-Mail Setting "
        Me.txtEmailCC.EditValue = ""
        Me.txtEmailCC.Location = New System.Drawing.Point(145, 52)
        Me.txtEmailCC.Name = "txtEmailCC"
        Me.txtEmailCC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailCC.Properties.Appearance.Options.UseFont = True
        Me.txtEmailCC.Properties.MaxLength = 30
        Me.txtEmailCC.Size = New System.Drawing.Size(245, 20)
        Me.txtEmailCC.TabIndex = 1
        Me.LabelControl60.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl60.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl60.Appearance.Options.UseFont = True
        Me.LabelControl60.Appearance.Options.UseForeColor = True
        Me.LabelControl60.Appearance.Options.UseTextOptions = True
        Me.LabelControl60.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl60.Location = New System.Drawing.Point(11, 51)
        Me.LabelControl60.Name = "LabelControl60"
        Me.LabelControl60.Size = New System.Drawing.Size(52, 13)
        Me.LabelControl60.TabIndex = 16
        Me.LabelControl60.Text = "E-Mail CC :"
        Me.txtEmailPort.EditValue = ""
        Me.txtEmailPort.Location = New System.Drawing.Point(145, 186)
        Me.txtEmailPort.Name = "txtEmailPort"
        Me.txtEmailPort.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailPort.Properties.Appearance.Options.UseFont = True
        Me.txtEmailPort.Properties.MaxLength = 30
        Me.txtEmailPort.Size = New System.Drawing.Size(245, 20)
        Me.txtEmailPort.TabIndex = 6
        Me.LabelControl59.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl59.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl59.Appearance.Options.UseFont = True
        Me.LabelControl59.Appearance.Options.UseForeColor = True
        Me.LabelControl59.Appearance.Options.UseTextOptions = True
        Me.LabelControl59.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl59.Location = New System.Drawing.Point(11, 185)
        Me.LabelControl59.Name = "LabelControl59"
        Me.LabelControl59.Size = New System.Drawing.Size(27, 13)
        Me.LabelControl59.TabIndex = 14
        Me.LabelControl59.Text = "Port :"
        Me.chkEmailDefault.Location = New System.Drawing.Point(6, 81)
        Me.chkEmailDefault.Name = "chkEmailDefault"
        Me.chkEmailDefault.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkEmailDefault.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEmailDefault.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkEmailDefault.Properties.Appearance.Options.UseBackColor = True
        Me.chkEmailDefault.Properties.Appearance.Options.UseFont = True
        Me.chkEmailDefault.Properties.Appearance.Options.UseForeColor = True
        Me.chkEmailDefault.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.HotFlat
        Me.chkEmailDefault.Properties.Caption = "Default E-Mail Pengirim"
        Me.chkEmailDefault.Size = New System.Drawing.Size(384, 23)
        Me.chkEmailDefault.TabIndex = 2
        Me.txtEmailDomain.EditValue = ""
        Me.txtEmailDomain.Location = New System.Drawing.Point(145, 162)
        Me.txtEmailDomain.Name = "txtEmailDomain"
        Me.txtEmailDomain.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailDomain.Properties.Appearance.Options.UseFont = True
        Me.txtEmailDomain.Properties.MaxLength = 30
        Me.txtEmailDomain.Size = New System.Drawing.Size(245, 20)
        Me.txtEmailDomain.TabIndex = 5
        Me.LabelControl58.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl58.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl58.Appearance.Options.UseFont = True
        Me.LabelControl58.Appearance.Options.UseForeColor = True
        Me.LabelControl58.Appearance.Options.UseTextOptions = True
        Me.LabelControl58.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl58.Location = New System.Drawing.Point(11, 161)
        Me.LabelControl58.Name = "LabelControl58"
        Me.LabelControl58.Size = New System.Drawing.Size(72, 13)
        Me.LabelControl58.TabIndex = 10
        Me.LabelControl58.Text = "Nama Domain :"
        Me.txtEmailPassword.EditValue = ""
        Me.txtEmailPassword.Location = New System.Drawing.Point(145, 138)
        Me.txtEmailPassword.Name = "txtEmailPassword"
        Me.txtEmailPassword.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailPassword.Properties.Appearance.Options.UseFont = True
        Me.txtEmailPassword.Properties.MaxLength = 30
        Me.txtEmailPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEmailPassword.Size = New System.Drawing.Size(245, 20)
        Me.txtEmailPassword.TabIndex = 4
        Me.LabelControl57.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl57.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl57.Appearance.Options.UseFont = True
        Me.LabelControl57.Appearance.Options.UseForeColor = True
        Me.LabelControl57.Appearance.Options.UseTextOptions = True
        Me.LabelControl57.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl57.Location = New System.Drawing.Point(11, 137)
        Me.LabelControl57.Name = "LabelControl57"
        Me.LabelControl57.Size = New System.Drawing.Size(53, 13)
        Me.LabelControl57.TabIndex = 8
        Me.LabelControl57.Text = "Password :"
        Me.txtEmailPengirim.EditValue = ""
        Me.txtEmailPengirim.Location = New System.Drawing.Point(145, 114)
        Me.txtEmailPengirim.Name = "txtEmailPengirim"
        Me.txtEmailPengirim.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailPengirim.Properties.Appearance.Options.UseFont = True
        Me.txtEmailPengirim.Properties.MaxLength = 30
        Me.txtEmailPengirim.Size = New System.Drawing.Size(245, 20)
        Me.txtEmailPengirim.TabIndex = 3
        Me.LabelControl56.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl56.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl56.Appearance.Options.UseFont = True
        Me.LabelControl56.Appearance.Options.UseForeColor = True
        Me.LabelControl56.Appearance.Options.UseTextOptions = True
        Me.LabelControl56.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl56.Location = New System.Drawing.Point(11, 113)
        Me.LabelControl56.Name = "LabelControl56"
        Me.LabelControl56.Size = New System.Drawing.Size(78, 13)
        Me.LabelControl56.TabIndex = 6
        Me.LabelControl56.Text = "E-Mail Pengirim :"
        Me.txtEmailPenerima.EditValue = ""
        Me.txtEmailPenerima.Location = New System.Drawing.Point(145, 28)
        Me.txtEmailPenerima.Name = "txtEmailPenerima"
        Me.txtEmailPenerima.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmailPenerima.Properties.Appearance.Options.UseFont = True
        Me.txtEmailPenerima.Properties.MaxLength = 30
        Me.txtEmailPenerima.Size = New System.Drawing.Size(245, 20)
        Me.txtEmailPenerima.TabIndex = 0
        Me.LabelControl55.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl55.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl55.Appearance.Options.UseFont = True
        Me.LabelControl55.Appearance.Options.UseForeColor = True
        Me.LabelControl55.Appearance.Options.UseTextOptions = True
        Me.LabelControl55.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl55.Location = New System.Drawing.Point(11, 27)
        Me.LabelControl55.Name = "LabelControl55"
        Me.LabelControl55.Size = New System.Drawing.Size(82, 13)
        Me.LabelControl55.TabIndex = 4
        Me.LabelControl55.Text = "E-Mail Penerima :"
        Me.PanelControl2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl2.Location = New System.Drawing.Point(510, 549)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(464, 34)
        Me.PanelControl2.TabIndex = 4
        Me.cmdKeluar.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeluar.Appearance.Options.UseFont = True
        Me.cmdKeluar.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdKeluar.Location = New System.Drawing.Point(213, 5)
        Me.cmdKeluar.Name = "cmdKeluar"
        Me.cmdKeluar.Size = New System.Drawing.Size(102, 30)
        Me.cmdKeluar.TabIndex = 8
        Me.cmdKeluar.Text = "&Keluar"
        Me.cmdSimpan.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSimpan.Appearance.Options.UseFont = True
        Me.cmdSimpan.Enabled = False
        Me.cmdSimpan.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdSimpan.Location = New System.Drawing.Point(109, 5)
        Me.cmdSimpan.Name = "cmdSimpan"
        Me.cmdSimpan.Size = New System.Drawing.Size(102, 30)
        Me.cmdSimpan.TabIndex = 7
        Me.cmdSimpan.Text = "&Simpan"
        Me.cmdUbah.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUbah.Appearance.Options.UseFont = True
        Me.cmdUbah.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdUbah.Location = New System.Drawing.Point(5, 5)
        Me.cmdUbah.Name = "cmdUbah"
        Me.cmdUbah.Size = New System.Drawing.Size(102, 30)
        Me.cmdUbah.TabIndex = 2
        Me.cmdUbah.Text = "&Ubah"
        Me.BackstageViewControl1.ColorScheme = DevExpress.XtraBars.Ribbon.RibbonControlColorScheme.Blue
        Me.BackstageViewControl1.Controls.Add(Me.BackstageViewClientControl1)
        Me.BackstageViewControl1.Controls.Add(Me.BackstageViewClientControl6)
        Me.BackstageViewControl1.Controls.Add(Me.BackstageViewClientControl2)
        Me.BackstageViewControl1.Controls.Add(Me.BackstageViewClientControl3)
        Me.BackstageViewControl1.Controls.Add(Me.BackstageViewClientControl7)
        Me.BackstageViewControl1.Controls.Add(Me.BackstageViewClientControl5)
        Me.BackstageViewControl1.Controls.Add(Me.BackstageViewClientControl4)
        Me.BackstageViewControl1.Controls.Add(Me.BackstageViewClientControl8)
        Me.BackstageViewControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackstageViewControl1.Items.Add(Me.BackstageViewTabItem1)
        Me.BackstageViewControl1.Items.Add(Me.BackstageViewTabItem5)
        Me.BackstageViewControl1.Items.Add(Me.BackstageViewTabItem2)
        Me.BackstageViewControl1.Items.Add(Me.BackstageViewTabItem3)
        Me.BackstageViewControl1.Items.Add(Me.BackstageViewTabItem6)
        Me.BackstageViewControl1.Items.Add(Me.BackstageViewItemSeparator1)
        Me.BackstageViewControl1.Items.Add(Me.menuRandom)
        Me.BackstageViewControl1.Items.Add(Me.BackstageViewTabItem4)
        Me.BackstageViewControl1.Items.Add(Me.BackstageViewTabItem7)
        Me.BackstageViewControl1.Location = New System.Drawing.Point(0, 0)
        Me.BackstageViewControl1.Name = "BackstageViewControl1"
        Me.BackstageViewControl1.SelectedTab = Me.BackstageViewTabItem2
        Me.BackstageViewControl1.SelectedTabIndex = 2
        Me.BackstageViewControl1.Size = New System.Drawing.Size(1350, 690)
        Me.BackstageViewControl1.TabIndex = 0
        Me.BackstageViewClientControl1.Controls.Add(Me.PanelControl10)
        Me.BackstageViewClientControl1.Controls.Add(Me.PanelControl4)
        Me.BackstageViewClientControl1.Location = New System.Drawing.Point(137, 0)
        Me.BackstageViewClientControl1.Name = "BackstageViewClientControl1"
        Me.BackstageViewClientControl1.Size = New System.Drawing.Size(1213, 690)
        Me.BackstageViewClientControl1.TabIndex = 0
        Me.PanelControl10.Controls.Add(Me.LabelControl209)
        Me.PanelControl10.Controls.Add(Me.txtFakturFooter)
        Me.PanelControl10.Controls.Add(Me.LabelControl210)
        Me.PanelControl10.Controls.Add(Me.LabelControl29)
        Me.PanelControl10.Controls.Add(Me.txtFooterStructPOS)
        Me.PanelControl10.Controls.Add(Me.LabelControl101)
        Me.PanelControl10.Controls.Add(Me.txtFooterService)
        Me.PanelControl10.Controls.Add(Me.LabelControl138)
        Me.PanelControl10.Controls.Add(Me.LabelControl137)
        Me.PanelControl10.Controls.Add(Me.txtFooterGanti)
        Me.PanelControl10.Controls.Add(Me.LabelControl148)
        Me.PanelControl10.Controls.Add(Me.LabelControl147)
        Me.PanelControl10.Controls.Add(Me.LabelControl163)
        Me.PanelControl10.Controls.Add(Me.txtFooterService2)
        Me.PanelControl10.Controls.Add(Me.LabelControl164)
        Me.PanelControl10.Location = New System.Drawing.Point(550, 6)
        Me.PanelControl10.Name = "PanelControl10"
        Me.PanelControl10.Size = New System.Drawing.Size(537, 441)
        Me.PanelControl10.TabIndex = 10
        Me.LabelControl209.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl209.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl209.Appearance.Options.UseFont = True
        Me.LabelControl209.Appearance.Options.UseForeColor = True
        Me.LabelControl209.Location = New System.Drawing.Point(132, 254)
        Me.LabelControl209.Name = "LabelControl209"
        Me.LabelControl209.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl209.TabIndex = 109
        Me.LabelControl209.Text = ":"
        Me.LabelControl210.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl210.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl210.Appearance.Options.UseFont = True
        Me.LabelControl210.Appearance.Options.UseForeColor = True
        Me.LabelControl210.Appearance.Options.UseTextOptions = True
        Me.LabelControl210.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl210.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl210.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl210.Location = New System.Drawing.Point(15, 254)
        Me.LabelControl210.Name = "LabelControl210"
        Me.LabelControl210.Size = New System.Drawing.Size(107, 36)
        Me.LabelControl210.TabIndex = 108
        Me.LabelControl210.Text = "Footer Struct POS"
        Me.txtFooterStructPOS.Location = New System.Drawing.Point(145, 251)
        Me.txtFooterStructPOS.Name = "txtFooterStructPOS"
        Me.txtFooterStructPOS.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooterStructPOS.Properties.Appearance.Options.UseFont = True
        Me.txtFooterStructPOS.Properties.Appearance.Options.UseTextOptions = True
        Me.txtFooterStructPOS.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.txtFooterStructPOS.Properties.MaxLength = 500
        Me.txtFooterStructPOS.Size = New System.Drawing.Size(382, 57)
        Me.txtFooterStructPOS.TabIndex = 107
        Me.LabelControl101.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl101.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl101.Appearance.Options.UseFont = True
        Me.LabelControl101.Appearance.Options.UseForeColor = True
        Me.LabelControl101.Location = New System.Drawing.Point(132, 10)
        Me.LabelControl101.Name = "LabelControl101"
        Me.LabelControl101.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl101.TabIndex = 91
        Me.LabelControl101.Text = ":"
        Me.txtFooterService.Location = New System.Drawing.Point(145, 129)
        Me.txtFooterService.Name = "txtFooterService"
        Me.txtFooterService.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooterService.Properties.Appearance.Options.UseFont = True
        Me.txtFooterService.Properties.MaxLength = 500
        Me.txtFooterService.Size = New System.Drawing.Size(382, 57)
        Me.txtFooterService.TabIndex = 92
        Me.LabelControl138.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl138.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl138.Appearance.Options.UseFont = True
        Me.LabelControl138.Appearance.Options.UseForeColor = True
        Me.LabelControl138.Appearance.Options.UseTextOptions = True
        Me.LabelControl138.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl138.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl138.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl138.Location = New System.Drawing.Point(15, 132)
        Me.LabelControl138.Name = "LabelControl138"
        Me.LabelControl138.Size = New System.Drawing.Size(107, 36)
        Me.LabelControl138.TabIndex = 93
        Me.LabelControl138.Text = "Footer Service Masuk"
        Me.LabelControl137.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl137.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl137.Appearance.Options.UseFont = True
        Me.LabelControl137.Appearance.Options.UseForeColor = True
        Me.LabelControl137.Location = New System.Drawing.Point(132, 132)
        Me.LabelControl137.Name = "LabelControl137"
        Me.LabelControl137.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl137.TabIndex = 94
        Me.LabelControl137.Text = ":"
        Me.txtFooterGanti.Location = New System.Drawing.Point(145, 68)
        Me.txtFooterGanti.Name = "txtFooterGanti"
        Me.txtFooterGanti.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooterGanti.Properties.Appearance.Options.UseFont = True
        Me.txtFooterGanti.Properties.MaxLength = 500
        Me.txtFooterGanti.Size = New System.Drawing.Size(382, 57)
        Me.txtFooterGanti.TabIndex = 95
        Me.LabelControl148.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl148.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl148.Appearance.Options.UseFont = True
        Me.LabelControl148.Appearance.Options.UseForeColor = True
        Me.LabelControl148.Location = New System.Drawing.Point(15, 71)
        Me.LabelControl148.Name = "LabelControl148"
        Me.LabelControl148.Size = New System.Drawing.Size(90, 13)
        Me.LabelControl148.TabIndex = 96
        Me.LabelControl148.Text = "Footer Ganti Retur"
        Me.LabelControl147.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl147.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl147.Appearance.Options.UseFont = True
        Me.LabelControl147.Appearance.Options.UseForeColor = True
        Me.LabelControl147.Location = New System.Drawing.Point(132, 71)
        Me.LabelControl147.Name = "LabelControl147"
        Me.LabelControl147.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl147.TabIndex = 97
        Me.LabelControl147.Text = ":"
        Me.LabelControl163.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl163.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl163.Appearance.Options.UseFont = True
        Me.LabelControl163.Appearance.Options.UseForeColor = True
        Me.LabelControl163.Location = New System.Drawing.Point(132, 193)
        Me.LabelControl163.Name = "LabelControl163"
        Me.LabelControl163.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl163.TabIndex = 100
        Me.LabelControl163.Text = ":"
        Me.txtFooterService2.Location = New System.Drawing.Point(145, 190)
        Me.txtFooterService2.Name = "txtFooterService2"
        Me.txtFooterService2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFooterService2.Properties.Appearance.Options.UseFont = True
        Me.txtFooterService2.Properties.MaxLength = 500
        Me.txtFooterService2.Size = New System.Drawing.Size(382, 57)
        Me.txtFooterService2.TabIndex = 98
        Me.LabelControl164.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl164.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl164.Appearance.Options.UseFont = True
        Me.LabelControl164.Appearance.Options.UseForeColor = True
        Me.LabelControl164.Appearance.Options.UseTextOptions = True
        Me.LabelControl164.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LabelControl164.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.LabelControl164.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl164.Location = New System.Drawing.Point(15, 193)
        Me.LabelControl164.Name = "LabelControl164"
        Me.LabelControl164.Size = New System.Drawing.Size(107, 36)
        Me.LabelControl164.TabIndex = 99
        Me.LabelControl164.Text = "Footer Service Selesai"
        Me.PanelControl4.Controls.Add(Me.LabelControl195)
        Me.PanelControl4.Controls.Add(Me.GroupControl16)
        Me.PanelControl4.Controls.Add(Me.dtTglPKP)
        Me.PanelControl4.Controls.Add(Me.LabelControl196)
        Me.PanelControl4.Controls.Add(Me.txtNPWP)
        Me.PanelControl4.Controls.Add(Me.LabelControl193)
        Me.PanelControl4.Controls.Add(Me.LabelControl194)
        Me.PanelControl4.Controls.Add(Me.txtKodeCabang)
        Me.PanelControl4.Controls.Add(Me.txtTelp)
        Me.PanelControl4.Controls.Add(Me.txtFax)
        Me.PanelControl4.Controls.Add(Me.LabelControl28)
        Me.PanelControl4.Controls.Add(Me.LabelControl100)
        Me.PanelControl4.Controls.Add(Me.LabelControl2)
        Me.PanelControl4.Controls.Add(Me.LabelControl3)
        Me.PanelControl4.Controls.Add(Me.LabelControl99)
        Me.PanelControl4.Controls.Add(Me.txtPrefiksKode)
        Me.PanelControl4.Controls.Add(Me.txtKota)
        Me.PanelControl4.Controls.Add(Me.LabelControl98)
        Me.PanelControl4.Controls.Add(Me.LabelControl67)
        Me.PanelControl4.Controls.Add(Me.txtAL2)
        Me.PanelControl4.Controls.Add(Me.LabelControl5)
        Me.PanelControl4.Controls.Add(Me.LabelControl97)
        Me.PanelControl4.Controls.Add(Me.LabelControl13)
        Me.PanelControl4.Controls.Add(Me.txtNama)
        Me.PanelControl4.Controls.Add(Me.txtAL1)
        Me.PanelControl4.Controls.Add(Me.LabelControl96)
        Me.PanelControl4.Controls.Add(Me.LabelControl95)
        Me.PanelControl4.Controls.Add(Me.LabelControl1)
        Me.PanelControl4.Location = New System.Drawing.Point(7, 6)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(537, 441)
        Me.PanelControl4.TabIndex = 93
        Me.LabelControl195.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl195.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl195.Appearance.Options.UseFont = True
        Me.LabelControl195.Appearance.Options.UseForeColor = True
        Me.LabelControl195.Location = New System.Drawing.Point(132, 201)
        Me.LabelControl195.Name = "LabelControl195"
        Me.LabelControl195.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl195.TabIndex = 106
        Me.LabelControl195.Text = ":"
        Me.GroupControl16.Controls.Add(Me.SimpleButton1)
        Me.GroupControl16.Controls.Add(Me.PictureEdit6)
        Me.GroupControl16.Controls.Add(Me.PictureEdit7)
        Me.GroupControl16.Location = New System.Drawing.Point(145, 222)
        Me.GroupControl16.Name = "GroupControl16"
        Me.GroupControl16.Size = New System.Drawing.Size(210, 211)
        Me.GroupControl16.TabIndex = 32
        Me.GroupControl16.Text = "Logo Perusahaan :"
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(114, 180)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(91, 23)
        Me.SimpleButton1.TabIndex = 31
        Me.SimpleButton1.Text = "Cari Gambar"
        Me.PictureEdit6.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit6.EditValue = CType(resources.GetObject("PictureEdit6.EditValue"), Object)
        Me.PictureEdit6.Location = New System.Drawing.Point(81, 24)
        Me.PictureEdit6.Name = "PictureEdit6"
        Me.PictureEdit6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureEdit6.Properties.Appearance.Options.UseFont = True
        Me.PictureEdit6.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit6.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit6.Size = New System.Drawing.Size(39, 41)
        Me.PictureEdit6.TabIndex = 30
        Me.PictureEdit6.Visible = False
        Me.PictureEdit7.Cursor = System.Windows.Forms.Cursors.Default
        Me.PictureEdit7.Location = New System.Drawing.Point(5, 24)
        Me.PictureEdit7.Name = "PictureEdit7"
        Me.PictureEdit7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PictureEdit7.Properties.Appearance.Options.UseFont = True
        Me.PictureEdit7.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.PictureEdit7.Properties.ZoomAccelerationFactor = 1.0R
        Me.PictureEdit7.Size = New System.Drawing.Size(200, 150)
        Me.PictureEdit7.TabIndex = 29
        Me.dtTglPKP.EditValue = Nothing
        Me.dtTglPKP.Location = New System.Drawing.Point(145, 198)
        Me.dtTglPKP.Name = "dtTglPKP"
        Me.dtTglPKP.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTglPKP.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTglPKP.Properties.Appearance.Options.UseFont = True
        Me.dtTglPKP.Properties.Appearance.Options.UseForeColor = True
        Me.dtTglPKP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTglPKP.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTglPKP.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F2)
        Me.dtTglPKP.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTglPKP.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTglPKP.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTglPKP.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dtTglPKP.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTglPKP.Properties.Mask.BeepOnError = True
        Me.dtTglPKP.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTglPKP.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTglPKP.Properties.MaxLength = 30
        Me.dtTglPKP.Size = New System.Drawing.Size(92, 20)
        Me.dtTglPKP.TabIndex = 105
        Me.LabelControl196.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl196.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl196.Appearance.Options.UseFont = True
        Me.LabelControl196.Appearance.Options.UseForeColor = True
        Me.LabelControl196.Location = New System.Drawing.Point(15, 201)
        Me.LabelControl196.Name = "LabelControl196"
        Me.LabelControl196.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl196.TabIndex = 104
        Me.LabelControl196.Text = "Tanggal PKP"
        Me.txtNPWP.EditValue = ""
        Me.txtNPWP.Location = New System.Drawing.Point(145, 175)
        Me.txtNPWP.Name = "txtNPWP"
        Me.txtNPWP.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNPWP.Properties.Appearance.Options.UseFont = True
        Me.txtNPWP.Properties.MaxLength = 50
        Me.txtNPWP.Size = New System.Drawing.Size(382, 20)
        Me.txtNPWP.TabIndex = 101
        Me.LabelControl193.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl193.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl193.Appearance.Options.UseFont = True
        Me.LabelControl193.Appearance.Options.UseForeColor = True
        Me.LabelControl193.Appearance.Options.UseTextOptions = True
        Me.LabelControl193.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControl193.Location = New System.Drawing.Point(15, 178)
        Me.LabelControl193.Name = "LabelControl193"
        Me.LabelControl193.Size = New System.Drawing.Size(29, 13)
        Me.LabelControl193.TabIndex = 102
        Me.LabelControl193.Text = "NPWP"
        Me.LabelControl194.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl194.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl194.Appearance.Options.UseFont = True
        Me.LabelControl194.Appearance.Options.UseForeColor = True
        Me.LabelControl194.Location = New System.Drawing.Point(132, 178)
        Me.LabelControl194.Name = "LabelControl194"
        Me.LabelControl194.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl194.TabIndex = 103
        Me.LabelControl194.Text = ":"
        Me.LabelControl100.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl100.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl100.Appearance.Options.UseFont = True
        Me.LabelControl100.Appearance.Options.UseForeColor = True
        Me.LabelControl100.Location = New System.Drawing.Point(132, 154)
        Me.LabelControl100.Name = "LabelControl100"
        Me.LabelControl100.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl100.TabIndex = 90
        Me.LabelControl100.Text = ":"
        Me.LabelControl99.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl99.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl99.Appearance.Options.UseFont = True
        Me.LabelControl99.Appearance.Options.UseForeColor = True
        Me.LabelControl99.Location = New System.Drawing.Point(132, 130)
        Me.LabelControl99.Name = "LabelControl99"
        Me.LabelControl99.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl99.TabIndex = 89
        Me.LabelControl99.Text = ":"
        Me.LabelControl98.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl98.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl98.Appearance.Options.UseFont = True
        Me.LabelControl98.Appearance.Options.UseForeColor = True
        Me.LabelControl98.Location = New System.Drawing.Point(132, 80)
        Me.LabelControl98.Name = "LabelControl98"
        Me.LabelControl98.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl98.TabIndex = 88
        Me.LabelControl98.Text = ":"
        Me.LabelControl97.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl97.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl97.Appearance.Options.UseFont = True
        Me.LabelControl97.Appearance.Options.UseForeColor = True
        Me.LabelControl97.Location = New System.Drawing.Point(132, 58)
        Me.LabelControl97.Name = "LabelControl97"
        Me.LabelControl97.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl97.TabIndex = 87
        Me.LabelControl97.Text = ":"
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(132, 10)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl13.TabIndex = 85
        Me.LabelControl13.Text = ":"
        Me.LabelControl96.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl96.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl96.Appearance.Options.UseFont = True
        Me.LabelControl96.Appearance.Options.UseForeColor = True
        Me.LabelControl96.Location = New System.Drawing.Point(132, 106)
        Me.LabelControl96.Name = "LabelControl96"
        Me.LabelControl96.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl96.TabIndex = 87
        Me.LabelControl96.Text = ":"
        Me.LabelControl95.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl95.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl95.Appearance.Options.UseFont = True
        Me.LabelControl95.Appearance.Options.UseForeColor = True
        Me.LabelControl95.Location = New System.Drawing.Point(132, 34)
        Me.LabelControl95.Name = "LabelControl95"
        Me.LabelControl95.Size = New System.Drawing.Size(4, 13)
        Me.LabelControl95.TabIndex = 86
        Me.LabelControl95.Text = ":"
        Me.BackstageViewClientControl6.Controls.Add(Me.GroupControl3)
        Me.BackstageViewClientControl6.Location = New System.Drawing.Point(137, 0)
        Me.BackstageViewClientControl6.Name = "BackstageViewClientControl6"
        Me.BackstageViewClientControl6.Size = New System.Drawing.Size(1213, 690)
        Me.BackstageViewClientControl6.TabIndex = 5
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl3.Controls.Add(Me.LabelControl295)
        Me.GroupControl3.Controls.Add(Me.txtNamaGD0)
        Me.GroupControl3.Controls.Add(Me.txtGD0)
        Me.GroupControl3.Controls.Add(Me.LabelControl296)
        Me.GroupControl3.Controls.Add(Me.LabelControl125)
        Me.GroupControl3.Controls.Add(Me.LabelControl126)
        Me.GroupControl3.Controls.Add(Me.LabelControl127)
        Me.GroupControl3.Controls.Add(Me.LabelControl128)
        Me.GroupControl3.Controls.Add(Me.txtNamaGDSelesai)
        Me.GroupControl3.Controls.Add(Me.txtGDSelesai)
        Me.GroupControl3.Controls.Add(Me.LabelControl129)
        Me.GroupControl3.Controls.Add(Me.txtNamaGDExternal)
        Me.GroupControl3.Controls.Add(Me.txtGDExternal)
        Me.GroupControl3.Controls.Add(Me.LabelControl130)
        Me.GroupControl3.Controls.Add(Me.txtNamaGDInternal)
    End Sub

End Class
