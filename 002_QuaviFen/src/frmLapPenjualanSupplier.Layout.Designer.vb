Partial Class frmLapPenjualanSupplier
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.txtSupp_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaSupplier_s = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.txtSupp_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaSupplier_d = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtKet = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtNamaKasir = New DevExpress.XtraEditors.TextEdit()
        Me.txtKasir = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.txtRef_s = New DevExpress.XtraEditors.TextEdit()
        Me.rgTotal = New DevExpress.XtraEditors.RadioGroup()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaKel = New DevExpress.XtraEditors.TextEdit()
        Me.chkKecuali = New DevExpress.XtraEditors.CheckEdit()
        Me.txtRef = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaSalesman = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaPelanggan_s = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaPelanggan_d = New DevExpress.XtraEditors.TextEdit()
        Me.txtPelanggan_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.dtTgl_d = New DevExpress.XtraEditors.DateEdit()
        Me.cboSN = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.dtTgl_s = New DevExpress.XtraEditors.DateEdit()
        Me.txtFaktur_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtPN_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPelanggan_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.txtFaktur_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPN_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtKodeBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.txtKlpBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.cboKriteria = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.cboHargaNol = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtSalesman = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtNamaGD = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtGD = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.txtSupp_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupplier_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupplier_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKasir.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKasir.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgTotal.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkKecuali.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboKriteria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboHargaNol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.ForeColor = System.Drawing.Color.Black
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Options.UseForeColor = True
        Me.GroupControl1.Controls.Add(Me.PanelControl2)
        Me.GroupControl1.Controls.Add(Me.PanelControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(1042, 741)
        Me.GroupControl1.TabIndex = 2
        Me.GroupControl1.Text = "Laporan Penjualan Supplier"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.txtSupp_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaSupplier_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl26)
        Me.PanelControl2.Controls.Add(Me.txtSupp_d)
        Me.PanelControl2.Controls.Add(Me.txtNamaSupplier_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl25)
        Me.PanelControl2.Controls.Add(Me.CheckEdit3)
        Me.PanelControl2.Controls.Add(Me.txtKet)
        Me.PanelControl2.Controls.Add(Me.LabelControl20)
        Me.PanelControl2.Controls.Add(Me.CheckEdit2)
        Me.PanelControl2.Controls.Add(Me.txtNamaKasir)
        Me.PanelControl2.Controls.Add(Me.txtKasir)
        Me.PanelControl2.Controls.Add(Me.LabelControl19)
        Me.PanelControl2.Controls.Add(Me.CheckEdit1)
        Me.PanelControl2.Controls.Add(Me.LabelControl18)
        Me.PanelControl2.Controls.Add(Me.txtRef_s)
        Me.PanelControl2.Controls.Add(Me.rgTotal)
        Me.PanelControl2.Controls.Add(Me.LabelControl8)
        Me.PanelControl2.Controls.Add(Me.txtNamaKel)
        Me.PanelControl2.Controls.Add(Me.chkKecuali)
        Me.PanelControl2.Controls.Add(Me.txtRef)
        Me.PanelControl2.Controls.Add(Me.LabelControl7)
        Me.PanelControl2.Controls.Add(Me.txtNamaSalesman)
        Me.PanelControl2.Controls.Add(Me.txtNamaPelanggan_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaPelanggan_d)
        Me.PanelControl2.Controls.Add(Me.txtPelanggan_d)
        Me.PanelControl2.Controls.Add(Me.dtTgl_d)
        Me.PanelControl2.Controls.Add(Me.cboSN)
        Me.PanelControl2.Controls.Add(Me.dtTgl_s)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_d)
        Me.PanelControl2.Controls.Add(Me.txtPN_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.LabelControl12)
        Me.PanelControl2.Controls.Add(Me.txtPelanggan_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.txtFaktur_s)
        Me.PanelControl2.Controls.Add(Me.LabelControl15)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.txtPN_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.txtNamaBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Controls.Add(Me.LabelControl16)
        Me.PanelControl2.Controls.Add(Me.txtToko)
        Me.PanelControl2.Controls.Add(Me.txtKodeBarang)
        Me.PanelControl2.Controls.Add(Me.lblToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl17)
        Me.PanelControl2.Controls.Add(Me.txtNamaToko)
        Me.PanelControl2.Controls.Add(Me.txtKlpBarang)
        Me.PanelControl2.Controls.Add(Me.cboKriteria)
        Me.PanelControl2.Controls.Add(Me.LabelControl14)
        Me.PanelControl2.Controls.Add(Me.LabelControl10)
        Me.PanelControl2.Controls.Add(Me.cboHargaNol)
        Me.PanelControl2.Controls.Add(Me.txtSalesman)
        Me.PanelControl2.Controls.Add(Me.txtNamaGD)
        Me.PanelControl2.Controls.Add(Me.LabelControl11)
        Me.PanelControl2.Controls.Add(Me.txtGD)
        Me.PanelControl2.Controls.Add(Me.LabelControl13)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(744, 444)
        Me.PanelControl2.TabIndex = 117
        '
        'txtSupp_s
        '
        Me.txtSupp_s.EditValue = ""
        Me.txtSupp_s.Location = New System.Drawing.Point(114, 32)
        Me.txtSupp_s.Name = "txtSupp_s"
        Me.txtSupp_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSupp_s.Properties.Appearance.Options.UseFont = True
        Me.txtSupp_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtSupp_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp_s.Properties.MaxLength = 5
        Me.txtSupp_s.Size = New System.Drawing.Size(94, 20)
        Me.txtSupp_s.TabIndex = 1
        '
        'txtNamaSupplier_s
        '
        Me.txtNamaSupplier_s.Location = New System.Drawing.Point(214, 32)
        Me.txtNamaSupplier_s.Name = "txtNamaSupplier_s"
        Me.txtNamaSupplier_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupplier_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSupplier_s.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupplier_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSupplier_s.Properties.MaxLength = 20
        Me.txtNamaSupplier_s.Properties.ReadOnly = True
        Me.txtNamaSupplier_s.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaSupplier_s.TabIndex = 184
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Appearance.Options.UseForeColor = True
        Me.LabelControl26.Location = New System.Drawing.Point(14, 34)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl26.TabIndex = 183
        Me.LabelControl26.Text = "s/d Supplier :"
        '
        'txtSupp_d
        '
        Me.txtSupp_d.EditValue = ""
        Me.txtSupp_d.Location = New System.Drawing.Point(114, 8)
        Me.txtSupp_d.Name = "txtSupp_d"
        Me.txtSupp_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSupp_d.Properties.Appearance.Options.UseFont = True
        Me.txtSupp_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtSupp_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp_d.Properties.MaxLength = 5
        Me.txtSupp_d.Size = New System.Drawing.Size(94, 20)
        Me.txtSupp_d.TabIndex = 0
        '
        'txtNamaSupplier_d
        '
        Me.txtNamaSupplier_d.Location = New System.Drawing.Point(214, 8)
        Me.txtNamaSupplier_d.Name = "txtNamaSupplier_d"
        Me.txtNamaSupplier_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupplier_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSupplier_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupplier_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSupplier_d.Properties.MaxLength = 20
        Me.txtNamaSupplier_d.Properties.ReadOnly = True
        Me.txtNamaSupplier_d.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaSupplier_d.TabIndex = 181
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Appearance.Options.UseForeColor = True
        Me.LabelControl25.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl25.TabIndex = 180
        Me.LabelControl25.Text = "Supplier :"
        '
        'CheckEdit3
        '
        Me.CheckEdit3.Location = New System.Drawing.Point(303, 416)
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit3.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit3.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit3.Properties.Caption = "Kecuali"
        Me.CheckEdit3.Size = New System.Drawing.Size(81, 19)
        Me.CheckEdit3.TabIndex = 136
        '
        'txtKet
        '
        Me.txtKet.Location = New System.Drawing.Point(114, 415)
        Me.txtKet.Name = "txtKet"
        Me.txtKet.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKet.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKet.Properties.Appearance.Options.UseFont = True
        Me.txtKet.Properties.Appearance.Options.UseForeColor = True
        Me.txtKet.Properties.MaxLength = 20
        Me.txtKet.Size = New System.Drawing.Size(181, 20)
        Me.txtKet.TabIndex = 135
        Me.txtKet.TabStop = False
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Appearance.Options.UseForeColor = True
        Me.LabelControl20.Location = New System.Drawing.Point(14, 418)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl20.TabIndex = 134
        Me.LabelControl20.Text = "Keterangan :"
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(451, 56)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit2.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit2.Properties.Caption = "Kecuali"
        Me.CheckEdit2.Size = New System.Drawing.Size(63, 19)
        Me.CheckEdit2.TabIndex = 133
        '
        'txtNamaKasir
        '
        Me.txtNamaKasir.Location = New System.Drawing.Point(214, 391)
        Me.txtNamaKasir.Name = "txtNamaKasir"
        Me.txtNamaKasir.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKasir.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaKasir.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKasir.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaKasir.Properties.ReadOnly = True
        Me.txtNamaKasir.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaKasir.TabIndex = 132
        '
        'txtKasir
        '
        Me.txtKasir.EditValue = ""
        Me.txtKasir.Enabled = False
        Me.txtKasir.Location = New System.Drawing.Point(114, 391)
        Me.txtKasir.Name = "txtKasir"
        Me.txtKasir.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKasir.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKasir.Properties.Appearance.Options.UseFont = True
        Me.txtKasir.Properties.Appearance.Options.UseForeColor = True
        Me.txtKasir.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKasir.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKasir.Properties.MaxLength = 5
        Me.txtKasir.Size = New System.Drawing.Size(94, 20)
        Me.txtKasir.TabIndex = 130
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Appearance.Options.UseForeColor = True
        Me.LabelControl19.Location = New System.Drawing.Point(14, 393)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(32, 14)
        Me.LabelControl19.TabIndex = 131
        Me.LabelControl19.Text = "Kasir :"
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(112, 368)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit1.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit1.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit1.Properties.Caption = "Dengan Transaksi POS"
        Me.CheckEdit1.Size = New System.Drawing.Size(212, 19)
        Me.CheckEdit1.TabIndex = 129
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Appearance.Options.UseForeColor = True
        Me.LabelControl18.Location = New System.Drawing.Point(303, 347)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl18.TabIndex = 127
        Me.LabelControl18.Text = "s/d"
        '
        'txtRef_s
        '
        Me.txtRef_s.Location = New System.Drawing.Point(333, 344)
        Me.txtRef_s.Name = "txtRef_s"
        Me.txtRef_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRef_s.Properties.Appearance.Options.UseFont = True
        Me.txtRef_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtRef_s.Properties.MaxLength = 20
        Me.txtRef_s.Size = New System.Drawing.Size(181, 20)
        Me.txtRef_s.TabIndex = 126
        Me.txtRef_s.TabStop = False
        '
        'rgTotal
        '
        Me.rgTotal.EditValue = CType(0, Short)
        Me.rgTotal.Location = New System.Drawing.Point(520, 32)
        Me.rgTotal.Name = "rgTotal"
        Me.rgTotal.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rgTotal.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.rgTotal.Properties.Appearance.Options.UseFont = True
        Me.rgTotal.Properties.Appearance.Options.UseForeColor = True
        Me.rgTotal.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Short), "Blank"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Short), "Per Pelanggan"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Short), "Per Kelompok"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(3, Short), "Per Salesman"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(4, Short), "Per Faktur"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(5, Short), "Per Ref"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(6, Short), "Per Tanggal"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(7, Short), "Per Jt. Tempo"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(8, Short), "Per Supplier")})
        Me.rgTotal.Size = New System.Drawing.Size(212, 212)
        Me.rgTotal.TabIndex = 125
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(520, 9)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl8.TabIndex = 124
        Me.LabelControl8.Text = "Index / Total :"
        '
        'txtNamaKel
        '
        Me.txtNamaKel.Location = New System.Drawing.Point(214, 200)
        Me.txtNamaKel.Name = "txtNamaKel"
        Me.txtNamaKel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKel.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaKel.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKel.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaKel.Properties.ReadOnly = True
        Me.txtNamaKel.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaKel.TabIndex = 123
        '
        'chkKecuali
        '
        Me.chkKecuali.Location = New System.Drawing.Point(520, 344)
        Me.chkKecuali.Name = "chkKecuali"
        Me.chkKecuali.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkKecuali.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkKecuali.Properties.Appearance.Options.UseFont = True
        Me.chkKecuali.Properties.Appearance.Options.UseForeColor = True
        Me.chkKecuali.Properties.Caption = "Kecuali"
        Me.chkKecuali.Size = New System.Drawing.Size(81, 19)
        Me.chkKecuali.TabIndex = 122
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(114, 344)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRef.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtRef.Properties.Appearance.Options.UseFont = True
        Me.txtRef.Properties.Appearance.Options.UseForeColor = True
        Me.txtRef.Properties.MaxLength = 20
        Me.txtRef.Size = New System.Drawing.Size(181, 20)
        Me.txtRef.TabIndex = 121
        Me.txtRef.TabStop = False
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(14, 347)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(26, 14)
        Me.LabelControl7.TabIndex = 120
        Me.LabelControl7.Text = "Ref :"
        '
        'txtNamaSalesman
        '
        Me.txtNamaSalesman.Location = New System.Drawing.Point(214, 104)
        Me.txtNamaSalesman.Name = "txtNamaSalesman"
        Me.txtNamaSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSalesman.Properties.ReadOnly = True
        Me.txtNamaSalesman.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaSalesman.TabIndex = 119
        '
        'txtNamaPelanggan_s
        '
        Me.txtNamaPelanggan_s.Location = New System.Drawing.Point(214, 80)
        Me.txtNamaPelanggan_s.Name = "txtNamaPelanggan_s"
        Me.txtNamaPelanggan_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan_s.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan_s.Properties.ReadOnly = True
        Me.txtNamaPelanggan_s.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaPelanggan_s.TabIndex = 118
        '
        'txtNamaPelanggan_d
        '
        Me.txtNamaPelanggan_d.Location = New System.Drawing.Point(214, 56)
        Me.txtNamaPelanggan_d.Name = "txtNamaPelanggan_d"
        Me.txtNamaPelanggan_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaPelanggan_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaPelanggan_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaPelanggan_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaPelanggan_d.Properties.ReadOnly = True
        Me.txtNamaPelanggan_d.Size = New System.Drawing.Size(234, 20)
        Me.txtNamaPelanggan_d.TabIndex = 117
        '
        'txtPelanggan_d
        '
        Me.txtPelanggan_d.EditValue = ""
        Me.txtPelanggan_d.Location = New System.Drawing.Point(114, 56)
        Me.txtPelanggan_d.Name = "txtPelanggan_d"
        Me.txtPelanggan_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPelanggan_d.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtPelanggan_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan_d.Properties.MaxLength = 5
        Me.txtPelanggan_d.Size = New System.Drawing.Size(94, 20)
        Me.txtPelanggan_d.TabIndex = 2
        '
        'dtTgl_d
        '
        Me.dtTgl_d.EditValue = ""
        Me.dtTgl_d.Location = New System.Drawing.Point(114, 176)
        Me.dtTgl_d.Name = "dtTgl_d"
        Me.dtTgl_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl_d.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_d.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl_d.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl_d.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_d.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_d.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.dtTgl_d.Properties.Mask.BeepOnError = True
        Me.dtTgl_d.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl_d.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl_d.Properties.MaxLength = 30
        Me.dtTgl_d.Size = New System.Drawing.Size(181, 20)
        Me.dtTgl_d.TabIndex = 0
        '
        'cboSN
        '
        Me.cboSN.EditValue = "2. Ya"
        Me.cboSN.Location = New System.Drawing.Point(114, 296)
        Me.cboSN.Name = "cboSN"
        Me.cboSN.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSN.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboSN.Properties.Appearance.Options.UseFont = True
        Me.cboSN.Properties.Appearance.Options.UseForeColor = True
        Me.cboSN.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboSN.Properties.DisplayFormat.FormatString = "d"
        Me.cboSN.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboSN.Properties.EditFormat.FormatString = "d"
        Me.cboSN.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboSN.Properties.Items.AddRange(New Object() {"1. Tidak", "2. Ya"})
        Me.cboSN.Properties.MaxLength = 5
        Me.cboSN.Properties.ReadOnly = True
        Me.cboSN.Size = New System.Drawing.Size(94, 20)
        Me.cboSN.TabIndex = 11
        '
        'dtTgl_s
        '
        Me.dtTgl_s.EditValue = ""
        Me.dtTgl_s.Location = New System.Drawing.Point(333, 176)
        Me.dtTgl_s.Name = "dtTgl_s"
        Me.dtTgl_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl_s.Properties.Appearance.Options.UseFont = True
        Me.dtTgl_s.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl_s.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl_s.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_s.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl_s.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.dtTgl_s.Properties.Mask.BeepOnError = True
        Me.dtTgl_s.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl_s.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl_s.Properties.MaxLength = 30
        Me.dtTgl_s.Size = New System.Drawing.Size(181, 20)
        Me.dtTgl_s.TabIndex = 1
        '
        'txtFaktur_d
        '
        Me.txtFaktur_d.EditValue = ""
        Me.txtFaktur_d.Location = New System.Drawing.Point(114, 128)
        Me.txtFaktur_d.Name = "txtFaktur_d"
        Me.txtFaktur_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_d.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_d.Properties.MaxLength = 20
        Me.txtFaktur_d.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_d.TabIndex = 3
        '
        'txtPN_s
        '
        Me.txtPN_s.EditValue = ""
        Me.txtPN_s.Location = New System.Drawing.Point(333, 248)
        Me.txtPN_s.Name = "txtPN_s"
        Me.txtPN_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPN_s.Properties.Appearance.Options.UseFont = True
        Me.txtPN_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtPN_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN_s.Properties.MaxLength = 20
        Me.txtPN_s.Size = New System.Drawing.Size(181, 20)
        Me.txtPN_s.TabIndex = 9
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(14, 58)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Pelanggan :"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(14, 176)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl6.TabIndex = 19
        Me.LabelControl6.Text = "Tanggal :"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Appearance.Options.UseForeColor = True
        Me.LabelControl1.Location = New System.Drawing.Point(14, 130)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl1.TabIndex = 13
        Me.LabelControl1.Text = "No Faktur :"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(303, 250)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl12.TabIndex = 116
        Me.LabelControl12.Text = "s/d"
        '
        'txtPelanggan_s
        '
        Me.txtPelanggan_s.EditValue = ""
        Me.txtPelanggan_s.Location = New System.Drawing.Point(114, 80)
        Me.txtPelanggan_s.Name = "txtPelanggan_s"
        Me.txtPelanggan_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPelanggan_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPelanggan_s.Properties.Appearance.Options.UseFont = True
        Me.txtPelanggan_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtPelanggan_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPelanggan_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPelanggan_s.Properties.MaxLength = 5
        Me.txtPelanggan_s.Size = New System.Drawing.Size(94, 20)
        Me.txtPelanggan_s.TabIndex = 1
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(303, 178)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl5.TabIndex = 21
        Me.LabelControl5.Text = "s/d"
        '
        'txtFaktur_s
        '
        Me.txtFaktur_s.EditValue = ""
        Me.txtFaktur_s.Location = New System.Drawing.Point(333, 128)
        Me.txtFaktur_s.Name = "txtFaktur_s"
        Me.txtFaktur_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFaktur_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFaktur_s.Properties.Appearance.Options.UseFont = True
        Me.txtFaktur_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtFaktur_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFaktur_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtFaktur_s.Properties.MaxLength = 20
        Me.txtFaktur_s.Size = New System.Drawing.Size(181, 20)
        Me.txtFaktur_s.TabIndex = 4
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(14, 250)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl15.TabIndex = 115
        Me.LabelControl15.Text = "P/N :"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(14, 83)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(85, 14)
        Me.LabelControl3.TabIndex = 15
        Me.LabelControl3.Text = "s/d Pelanggan :"
        '
        'txtPN_d
        '
        Me.txtPN_d.EditValue = ""
        Me.txtPN_d.Location = New System.Drawing.Point(114, 248)
        Me.txtPN_d.Name = "txtPN_d"
        Me.txtPN_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPN_d.Properties.Appearance.Options.UseFont = True
        Me.txtPN_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtPN_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN_d.Properties.MaxLength = 20
        Me.txtPN_d.Size = New System.Drawing.Size(181, 20)
        Me.txtPN_d.TabIndex = 8
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(303, 130)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl2.TabIndex = 17
        Me.LabelControl2.Text = "s/d"
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.Location = New System.Drawing.Point(214, 224)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(300, 20)
        Me.txtNamaBarang.TabIndex = 114
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(14, 298)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl9.TabIndex = 27
        Me.LabelControl9.Text = "S/N :"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Appearance.Options.UseForeColor = True
        Me.LabelControl16.Location = New System.Drawing.Point(14, 226)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl16.TabIndex = 113
        Me.LabelControl16.Text = "Kode Barang :"
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(387, 367)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.MaxLength = 2
        Me.txtToko.Size = New System.Drawing.Size(51, 20)
        Me.txtToko.TabIndex = 13
        '
        'txtKodeBarang
        '
        Me.txtKodeBarang.EditValue = ""
        Me.txtKodeBarang.Location = New System.Drawing.Point(114, 224)
        Me.txtKodeBarang.Name = "txtKodeBarang"
        Me.txtKodeBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKodeBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKodeBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKodeBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKodeBarang.Properties.MaxLength = 5
        Me.txtKodeBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKodeBarang.TabIndex = 7
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Appearance.Options.UseFont = True
        Me.lblToko.Appearance.Options.UseForeColor = True
        Me.lblToko.Location = New System.Drawing.Point(333, 370)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(36, 14)
        Me.lblToko.TabIndex = 30
        Me.lblToko.Text = "Toko :"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(14, 202)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl17.TabIndex = 112
        Me.LabelControl17.Text = "Klp. Barang :"
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(444, 367)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.Size = New System.Drawing.Size(168, 20)
        Me.txtNamaToko.TabIndex = 31
        '
        'txtKlpBarang
        '
        Me.txtKlpBarang.EditValue = ""
        Me.txtKlpBarang.Location = New System.Drawing.Point(114, 200)
        Me.txtKlpBarang.Name = "txtKlpBarang"
        Me.txtKlpBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKlpBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKlpBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKlpBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlpBarang.Properties.MaxLength = 5
        Me.txtKlpBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKlpBarang.TabIndex = 6
        '
        'cboKriteria
        '
        Me.cboKriteria.EditValue = "1. Tanggal"
        Me.cboKriteria.Location = New System.Drawing.Point(114, 152)
        Me.cboKriteria.Name = "cboKriteria"
        Me.cboKriteria.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboKriteria.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboKriteria.Properties.Appearance.Options.UseFont = True
        Me.cboKriteria.Properties.Appearance.Options.UseForeColor = True
        Me.cboKriteria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboKriteria.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboKriteria.Properties.DisplayFormat.FormatString = "d"
        Me.cboKriteria.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboKriteria.Properties.EditFormat.FormatString = "d"
        Me.cboKriteria.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboKriteria.Properties.Items.AddRange(New Object() {"1. Tanggal", "2. Jatuh Tempo"})
        Me.cboKriteria.Properties.MaxLength = 5
        Me.cboKriteria.Size = New System.Drawing.Size(181, 20)
        Me.cboKriteria.TabIndex = 5
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(14, 322)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl14.TabIndex = 48
        Me.LabelControl14.Text = "Harga Nol :"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Appearance.Options.UseForeColor = True
        Me.LabelControl10.Location = New System.Drawing.Point(14, 154)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl10.TabIndex = 39
        Me.LabelControl10.Text = "Kriteria :"
        '
        'cboHargaNol
        '
        Me.cboHargaNol.EditValue = "1. Tidak"
        Me.cboHargaNol.Location = New System.Drawing.Point(114, 320)
        Me.cboHargaNol.Name = "cboHargaNol"
        Me.cboHargaNol.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboHargaNol.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboHargaNol.Properties.Appearance.Options.UseFont = True
        Me.cboHargaNol.Properties.Appearance.Options.UseForeColor = True
        Me.cboHargaNol.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHargaNol.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboHargaNol.Properties.DisplayFormat.FormatString = "d"
        Me.cboHargaNol.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboHargaNol.Properties.EditFormat.FormatString = "d"
        Me.cboHargaNol.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboHargaNol.Properties.Items.AddRange(New Object() {"1. Tidak", "2. Ya"})
        Me.cboHargaNol.Properties.MaxLength = 5
        Me.cboHargaNol.Size = New System.Drawing.Size(94, 20)
        Me.cboHargaNol.TabIndex = 12
        '
        'txtSalesman
        '
        Me.txtSalesman.EditValue = ""
        Me.txtSalesman.Location = New System.Drawing.Point(114, 104)
        Me.txtSalesman.Name = "txtSalesman"
        Me.txtSalesman.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesman.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSalesman.Properties.Appearance.Options.UseFont = True
        Me.txtSalesman.Properties.Appearance.Options.UseForeColor = True
        Me.txtSalesman.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSalesman.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSalesman.Properties.MaxLength = 5
        Me.txtSalesman.Size = New System.Drawing.Size(94, 20)
        Me.txtSalesman.TabIndex = 2
        '
        'txtNamaGD
        '
        Me.txtNamaGD.Location = New System.Drawing.Point(171, 272)
        Me.txtNamaGD.Name = "txtNamaGD"
        Me.txtNamaGD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGD.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGD.Properties.ReadOnly = True
        Me.txtNamaGD.Size = New System.Drawing.Size(343, 20)
        Me.txtNamaGD.TabIndex = 46
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Appearance.Options.UseForeColor = True
        Me.LabelControl11.Location = New System.Drawing.Point(14, 106)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl11.TabIndex = 41
        Me.LabelControl11.Text = "Salesman :"
        '
        'txtGD
        '
        Me.txtGD.Location = New System.Drawing.Point(114, 272)
        Me.txtGD.Name = "txtGD"
        Me.txtGD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD.Properties.Appearance.Options.UseFont = True
        Me.txtGD.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD.Properties.MaxLength = 2
        Me.txtGD.Size = New System.Drawing.Size(51, 20)
        Me.txtGD.TabIndex = 10
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(14, 274)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl13.TabIndex = 45
        Me.LabelControl13.Text = "Gudang :"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 699)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1038, 40)
        Me.PanelControl1.TabIndex = 28
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.Location = New System.Drawing.Point(120, 5)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(109, 29)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.TabStop = False
        Me.SimpleButton2.Text = "&Keluar"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.Location = New System.Drawing.Point(5, 5)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(109, 29)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.TabStop = False
        Me.SimpleButton1.Text = "&Preview"
        '
        'frmLapPenjualanSupplier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1042, 741)
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "frmLapPenjualanSupplier"
        Me.Text = "Laporan Penjualan Supplier"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.txtSupp_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupplier_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupplier_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKasir.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKasir.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgTotal.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkKecuali.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelanggan_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPelanggan_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFaktur_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboKriteria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboHargaNol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSalesman.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
