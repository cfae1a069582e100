Partial Class frmLapFormatPersediaan
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cboHargaNol = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.cboTgl = New DevExpress.XtraEditors.RadioGroup()
        Me.txtNamaSupp_d = New DevExpress.XtraEditors.TextEdit()
        Me.txtSupp_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaKel = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaGD_s = New DevExpress.XtraEditors.TextEdit()
        Me.txtNamaGD_d = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPN_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.cboSN = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.dtTgl = New DevExpress.XtraEditors.DateEdit()
        Me.txtToko = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.lblToko = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaToko = New DevExpress.XtraEditors.TextEdit()
        Me.CheckEdit7 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtGD_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit6 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit5 = New DevExpress.XtraEditors.CheckEdit()
        Me.cboTampilHarga = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.CheckEdit4 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit3 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtGD_s = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit2 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtKlpBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.txtKodeBarang = New DevExpress.XtraEditors.ButtonEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.txtNamaBarang = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.txtPN_d = New DevExpress.XtraEditors.ButtonEdit()
        Me.CheckEdit0 = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.cboHargaNol.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaSupp_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaGD_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboTampilHarga.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGD_s.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPN_d.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.GroupControl1.Size = New System.Drawing.Size(741, 434)
        Me.GroupControl1.TabIndex = 1
        Me.GroupControl1.Text = "Laporan Format Persediaan"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cboHargaNol)
        Me.PanelControl2.Controls.Add(Me.LabelControl16)
        Me.PanelControl2.Controls.Add(Me.cboTgl)
        Me.PanelControl2.Controls.Add(Me.txtNamaSupp_d)
        Me.PanelControl2.Controls.Add(Me.txtSupp_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl15)
        Me.PanelControl2.Controls.Add(Me.txtNamaKel)
        Me.PanelControl2.Controls.Add(Me.txtNamaGD_s)
        Me.PanelControl2.Controls.Add(Me.txtNamaGD_d)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.txtPN_s)
        Me.PanelControl2.Controls.Add(Me.cboSN)
        Me.PanelControl2.Controls.Add(Me.LabelControl14)
        Me.PanelControl2.Controls.Add(Me.LabelControl9)
        Me.PanelControl2.Controls.Add(Me.dtTgl)
        Me.PanelControl2.Controls.Add(Me.txtToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl13)
        Me.PanelControl2.Controls.Add(Me.lblToko)
        Me.PanelControl2.Controls.Add(Me.LabelControl7)
        Me.PanelControl2.Controls.Add(Me.txtNamaToko)
        Me.PanelControl2.Controls.Add(Me.CheckEdit7)
        Me.PanelControl2.Controls.Add(Me.txtGD_d)
        Me.PanelControl2.Controls.Add(Me.CheckEdit6)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.CheckEdit5)
        Me.PanelControl2.Controls.Add(Me.cboTampilHarga)
        Me.PanelControl2.Controls.Add(Me.CheckEdit4)
        Me.PanelControl2.Controls.Add(Me.LabelControl1)
        Me.PanelControl2.Controls.Add(Me.CheckEdit3)
        Me.PanelControl2.Controls.Add(Me.txtGD_s)
        Me.PanelControl2.Controls.Add(Me.CheckEdit2)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.CheckEdit1)
        Me.PanelControl2.Controls.Add(Me.txtKlpBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl11)
        Me.PanelControl2.Controls.Add(Me.txtKodeBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl10)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.LabelControl8)
        Me.PanelControl2.Controls.Add(Me.txtNamaBarang)
        Me.PanelControl2.Controls.Add(Me.LabelControl12)
        Me.PanelControl2.Controls.Add(Me.txtPN_d)
        Me.PanelControl2.Controls.Add(Me.CheckEdit0)
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Location = New System.Drawing.Point(12, 30)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(528, 211)
        Me.PanelControl2.TabIndex = 103
        '
        'cboHargaNol
        '
        Me.cboHargaNol.EditValue = "1. Tidak"
        Me.cboHargaNol.Location = New System.Drawing.Point(114, 304)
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
        Me.cboHargaNol.TabIndex = 131
        Me.cboHargaNol.Visible = False
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl16.Location = New System.Drawing.Point(14, 306)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl16.TabIndex = 132
        Me.LabelControl16.Text = "Harga Nol :"
        Me.LabelControl16.Visible = False
        '
        'cboTgl
        '
        Me.cboTgl.EditValue = CType(0S, Short)
        Me.cboTgl.Location = New System.Drawing.Point(114, 104)
        Me.cboTgl.Name = "cboTgl"
        Me.cboTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTgl.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboTgl.Properties.Appearance.Options.UseFont = True
        Me.cboTgl.Properties.Appearance.Options.UseForeColor = True
        Me.cboTgl.Properties.Columns = 2
        Me.cboTgl.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0S, Short), "Hari Ini"), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1S, Short), "Mundur Tanggal")})
        Me.cboTgl.Size = New System.Drawing.Size(290, 27)
        Me.cboTgl.TabIndex = 130
        '
        'txtNamaSupp_d
        '
        Me.txtNamaSupp_d.Location = New System.Drawing.Point(214, 183)
        Me.txtNamaSupp_d.Name = "txtNamaSupp_d"
        Me.txtNamaSupp_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaSupp_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaSupp_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaSupp_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaSupp_d.Properties.ReadOnly = True
        Me.txtNamaSupp_d.Size = New System.Drawing.Size(302, 20)
        Me.txtNamaSupp_d.TabIndex = 129
        '
        'txtSupp_d
        '
        Me.txtSupp_d.EditValue = ""
        Me.txtSupp_d.Location = New System.Drawing.Point(114, 183)
        Me.txtSupp_d.Name = "txtSupp_d"
        Me.txtSupp_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSupp_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtSupp_d.Properties.Appearance.Options.UseFont = True
        Me.txtSupp_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtSupp_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSupp_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSupp_d.Properties.MaxLength = 5
        Me.txtSupp_d.Size = New System.Drawing.Size(94, 20)
        Me.txtSupp_d.TabIndex = 127
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl15.Location = New System.Drawing.Point(14, 185)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl15.TabIndex = 128
        Me.LabelControl15.Text = "Supplier :"
        '
        'txtNamaKel
        '
        Me.txtNamaKel.Location = New System.Drawing.Point(214, 8)
        Me.txtNamaKel.Name = "txtNamaKel"
        Me.txtNamaKel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaKel.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaKel.Properties.Appearance.Options.UseFont = True
        Me.txtNamaKel.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaKel.Properties.ReadOnly = True
        Me.txtNamaKel.Size = New System.Drawing.Size(302, 20)
        Me.txtNamaKel.TabIndex = 126
        '
        'txtNamaGD_s
        '
        Me.txtNamaGD_s.Location = New System.Drawing.Point(410, 80)
        Me.txtNamaGD_s.Name = "txtNamaGD_s"
        Me.txtNamaGD_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGD_s.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGD_s.Properties.ReadOnly = True
        Me.txtNamaGD_s.Size = New System.Drawing.Size(106, 20)
        Me.txtNamaGD_s.TabIndex = 102
        '
        'txtNamaGD_d
        '
        Me.txtNamaGD_d.Location = New System.Drawing.Point(191, 80)
        Me.txtNamaGD_d.Name = "txtNamaGD_d"
        Me.txtNamaGD_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaGD_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaGD_d.Properties.Appearance.Options.UseFont = True
        Me.txtNamaGD_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaGD_d.Properties.ReadOnly = True
        Me.txtNamaGD_d.Size = New System.Drawing.Size(104, 20)
        Me.txtNamaGD_d.TabIndex = 101
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl4.Location = New System.Drawing.Point(14, 10)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl4.TabIndex = 42
        Me.LabelControl4.Text = "Klp. Barang :"
        '
        'txtPN_s
        '
        Me.txtPN_s.EditValue = ""
        Me.txtPN_s.Location = New System.Drawing.Point(333, 56)
        Me.txtPN_s.Name = "txtPN_s"
        Me.txtPN_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPN_s.Properties.Appearance.Options.UseFont = True
        Me.txtPN_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtPN_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN_s.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN_s.Properties.MaxLength = 20
        Me.txtPN_s.Size = New System.Drawing.Size(183, 20)
        Me.txtPN_s.TabIndex = 3
        '
        'cboSN
        '
        Me.cboSN.EditValue = "1. Tidak"
        Me.cboSN.Location = New System.Drawing.Point(114, 159)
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
        Me.cboSN.Size = New System.Drawing.Size(94, 20)
        Me.cboSN.TabIndex = 7
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl14.Location = New System.Drawing.Point(303, 59)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl14.TabIndex = 98
        Me.LabelControl14.Text = "s/d"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl9.Location = New System.Drawing.Point(14, 161)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl9.TabIndex = 27
        Me.LabelControl9.Text = "S/N :"
        '
        'dtTgl
        '
        Me.dtTgl.EditValue = ""
        Me.dtTgl.Enabled = False
        Me.dtTgl.Location = New System.Drawing.Point(114, 135)
        Me.dtTgl.Name = "dtTgl"
        Me.dtTgl.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTgl.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.dtTgl.Properties.Appearance.Options.UseFont = True
        Me.dtTgl.Properties.Appearance.Options.UseForeColor = True
        Me.dtTgl.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtTgl.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.dtTgl.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtTgl.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtTgl.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.Strong
        Me.dtTgl.Properties.Mask.BeepOnError = True
        Me.dtTgl.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtTgl.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtTgl.Properties.MaxLength = 30
        Me.dtTgl.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtTgl.Size = New System.Drawing.Size(181, 20)
        Me.dtTgl.TabIndex = 6
        '
        'txtToko
        '
        Me.txtToko.Location = New System.Drawing.Point(114, 328)
        Me.txtToko.Name = "txtToko"
        Me.txtToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtToko.Properties.Appearance.Options.UseFont = True
        Me.txtToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtToko.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtToko.Properties.MaxLength = 20
        Me.txtToko.Size = New System.Drawing.Size(51, 20)
        Me.txtToko.TabIndex = 9
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl13.Location = New System.Drawing.Point(14, 110)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl13.TabIndex = 96
        Me.LabelControl13.Text = "Tanggal :"
        '
        'lblToko
        '
        Me.lblToko.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblToko.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblToko.Location = New System.Drawing.Point(14, 330)
        Me.lblToko.Name = "lblToko"
        Me.lblToko.Size = New System.Drawing.Size(36, 14)
        Me.lblToko.TabIndex = 30
        Me.lblToko.Text = "Toko :"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl7.Location = New System.Drawing.Point(14, 209)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl7.TabIndex = 94
        Me.LabelControl7.Text = "Rekapitulasi  :"
        Me.LabelControl7.Visible = False
        '
        'txtNamaToko
        '
        Me.txtNamaToko.Location = New System.Drawing.Point(171, 328)
        Me.txtNamaToko.Name = "txtNamaToko"
        Me.txtNamaToko.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaToko.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaToko.Properties.Appearance.Options.UseFont = True
        Me.txtNamaToko.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaToko.Properties.ReadOnly = True
        Me.txtNamaToko.Size = New System.Drawing.Size(345, 20)
        Me.txtNamaToko.TabIndex = 31
        '
        'CheckEdit7
        '
        Me.CheckEdit7.Location = New System.Drawing.Point(294, 279)
        Me.CheckEdit7.Name = "CheckEdit7"
        Me.CheckEdit7.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit7.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit7.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit7.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit7.Properties.Caption = ""
        Me.CheckEdit7.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit7.TabIndex = 17
        Me.CheckEdit7.Visible = False
        '
        'txtGD_d
        '
        Me.txtGD_d.Location = New System.Drawing.Point(114, 80)
        Me.txtGD_d.Name = "txtGD_d"
        Me.txtGD_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD_d.Properties.Appearance.Options.UseFont = True
        Me.txtGD_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD_d.Properties.MaxLength = 2
        Me.txtGD_d.Size = New System.Drawing.Size(71, 20)
        Me.txtGD_d.TabIndex = 4
        '
        'CheckEdit6
        '
        Me.CheckEdit6.Location = New System.Drawing.Point(294, 255)
        Me.CheckEdit6.Name = "CheckEdit6"
        Me.CheckEdit6.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit6.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit6.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit6.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit6.Properties.Caption = ""
        Me.CheckEdit6.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit6.TabIndex = 16
        Me.CheckEdit6.Visible = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl2.Location = New System.Drawing.Point(14, 82)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(50, 14)
        Me.LabelControl2.TabIndex = 35
        Me.LabelControl2.Text = "Gudang :"
        '
        'CheckEdit5
        '
        Me.CheckEdit5.Location = New System.Drawing.Point(294, 231)
        Me.CheckEdit5.Name = "CheckEdit5"
        Me.CheckEdit5.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit5.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit5.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit5.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit5.Properties.Caption = ""
        Me.CheckEdit5.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit5.TabIndex = 15
        Me.CheckEdit5.Visible = False
        '
        'cboTampilHarga
        '
        Me.cboTampilHarga.EditValue = "2. Ya"
        Me.cboTampilHarga.Location = New System.Drawing.Point(448, 104)
        Me.cboTampilHarga.Name = "cboTampilHarga"
        Me.cboTampilHarga.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTampilHarga.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cboTampilHarga.Properties.Appearance.Options.UseFont = True
        Me.cboTampilHarga.Properties.Appearance.Options.UseForeColor = True
        Me.cboTampilHarga.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboTampilHarga.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboTampilHarga.Properties.DisplayFormat.FormatString = "d"
        Me.cboTampilHarga.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboTampilHarga.Properties.EditFormat.FormatString = "d"
        Me.cboTampilHarga.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.cboTampilHarga.Properties.Items.AddRange(New Object() {"1. Tidak", "2. Ya"})
        Me.cboTampilHarga.Properties.MaxLength = 5
        Me.cboTampilHarga.Size = New System.Drawing.Size(181, 20)
        Me.cboTampilHarga.TabIndex = 8
        Me.cboTampilHarga.Visible = False
        '
        'CheckEdit4
        '
        Me.CheckEdit4.EditValue = True
        Me.CheckEdit4.Location = New System.Drawing.Point(294, 207)
        Me.CheckEdit4.Name = "CheckEdit4"
        Me.CheckEdit4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit4.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit4.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit4.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit4.Properties.Caption = ""
        Me.CheckEdit4.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit4.TabIndex = 14
        Me.CheckEdit4.Visible = False
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl1.Location = New System.Drawing.Point(333, 107)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(78, 14)
        Me.LabelControl1.TabIndex = 38
        Me.LabelControl1.Text = "Tampil Harga :"
        Me.LabelControl1.Visible = False
        '
        'CheckEdit3
        '
        Me.CheckEdit3.EditValue = True
        Me.CheckEdit3.Location = New System.Drawing.Point(112, 279)
        Me.CheckEdit3.Name = "CheckEdit3"
        Me.CheckEdit3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit3.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit3.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit3.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit3.Properties.Caption = ""
        Me.CheckEdit3.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit3.TabIndex = 13
        Me.CheckEdit3.Visible = False
        '
        'txtGD_s
        '
        Me.txtGD_s.Location = New System.Drawing.Point(333, 80)
        Me.txtGD_s.Name = "txtGD_s"
        Me.txtGD_s.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGD_s.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtGD_s.Properties.Appearance.Options.UseFont = True
        Me.txtGD_s.Properties.Appearance.Options.UseForeColor = True
        Me.txtGD_s.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtGD_s.Properties.MaxLength = 2
        Me.txtGD_s.Size = New System.Drawing.Size(71, 20)
        Me.txtGD_s.TabIndex = 5
        '
        'CheckEdit2
        '
        Me.CheckEdit2.Location = New System.Drawing.Point(112, 255)
        Me.CheckEdit2.Name = "CheckEdit2"
        Me.CheckEdit2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit2.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit2.Properties.Caption = ""
        Me.CheckEdit2.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit2.TabIndex = 12
        Me.CheckEdit2.Visible = False
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl3.Location = New System.Drawing.Point(303, 83)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl3.TabIndex = 40
        Me.LabelControl3.Text = "s/d"
        '
        'CheckEdit1
        '
        Me.CheckEdit1.Location = New System.Drawing.Point(112, 231)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit1.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit1.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit1.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit1.Properties.Caption = ""
        Me.CheckEdit1.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit1.TabIndex = 11
        Me.CheckEdit1.Visible = False
        '
        'txtKlpBarang
        '
        Me.txtKlpBarang.EditValue = ""
        Me.txtKlpBarang.Location = New System.Drawing.Point(114, 8)
        Me.txtKlpBarang.Name = "txtKlpBarang"
        Me.txtKlpBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKlpBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKlpBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKlpBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKlpBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKlpBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKlpBarang.Properties.MaxLength = 5
        Me.txtKlpBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKlpBarang.TabIndex = 0
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl11.Location = New System.Drawing.Point(139, 281)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl11.TabIndex = 93
        Me.LabelControl11.Text = "Gudang"
        Me.LabelControl11.Visible = False
        '
        'txtKodeBarang
        '
        Me.txtKodeBarang.EditValue = ""
        Me.txtKodeBarang.Location = New System.Drawing.Point(114, 32)
        Me.txtKodeBarang.Name = "txtKodeBarang"
        Me.txtKodeBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKodeBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtKodeBarang.Properties.Appearance.Options.UseFont = True
        Me.txtKodeBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtKodeBarang.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtKodeBarang.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtKodeBarang.Properties.MaxLength = 5
        Me.txtKodeBarang.Size = New System.Drawing.Size(94, 20)
        Me.txtKodeBarang.TabIndex = 1
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl10.Location = New System.Drawing.Point(139, 257)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl10.TabIndex = 92
        Me.LabelControl10.Text = "Kel. Barang"
        Me.LabelControl10.Visible = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl5.Location = New System.Drawing.Point(14, 34)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(77, 14)
        Me.LabelControl5.TabIndex = 44
        Me.LabelControl5.Text = "Kode Barang :"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl8.Location = New System.Drawing.Point(139, 233)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(20, 14)
        Me.LabelControl8.TabIndex = 91
        Me.LabelControl8.Text = "P/N"
        Me.LabelControl8.Visible = False
        '
        'txtNamaBarang
        '
        Me.txtNamaBarang.Location = New System.Drawing.Point(214, 32)
        Me.txtNamaBarang.Name = "txtNamaBarang"
        Me.txtNamaBarang.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNamaBarang.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtNamaBarang.Properties.Appearance.Options.UseFont = True
        Me.txtNamaBarang.Properties.Appearance.Options.UseForeColor = True
        Me.txtNamaBarang.Properties.ReadOnly = True
        Me.txtNamaBarang.Size = New System.Drawing.Size(302, 20)
        Me.txtNamaBarang.TabIndex = 45
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl12.Location = New System.Drawing.Point(139, 209)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl12.TabIndex = 90
        Me.LabelControl12.Text = "Nama Barang"
        Me.LabelControl12.Visible = False
        '
        'txtPN_d
        '
        Me.txtPN_d.EditValue = ""
        Me.txtPN_d.Location = New System.Drawing.Point(114, 56)
        Me.txtPN_d.Name = "txtPN_d"
        Me.txtPN_d.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPN_d.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtPN_d.Properties.Appearance.Options.UseFont = True
        Me.txtPN_d.Properties.Appearance.Options.UseForeColor = True
        Me.txtPN_d.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPN_d.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtPN_d.Properties.MaxLength = 20
        Me.txtPN_d.Size = New System.Drawing.Size(181, 20)
        Me.txtPN_d.TabIndex = 2
        '
        'CheckEdit0
        '
        Me.CheckEdit0.Location = New System.Drawing.Point(112, 207)
        Me.CheckEdit0.Name = "CheckEdit0"
        Me.CheckEdit0.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckEdit0.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CheckEdit0.Properties.Appearance.Options.UseFont = True
        Me.CheckEdit0.Properties.Appearance.Options.UseForeColor = True
        Me.CheckEdit0.Properties.Caption = ""
        Me.CheckEdit0.Size = New System.Drawing.Size(21, 19)
        Me.CheckEdit0.TabIndex = 10
        Me.CheckEdit0.Visible = False
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LabelControl6.Location = New System.Drawing.Point(14, 58)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(28, 14)
        Me.LabelControl6.TabIndex = 47
        Me.LabelControl6.Text = "P/N :"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(2, 392)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(737, 40)
        Me.PanelControl1.TabIndex = 102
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
        'frmLapFormatPersediaan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(741, 434)
        Me.Controls.Add(Me.GroupControl1)
        Me.KeyPreview = True
        Me.Name = "frmLapFormatPersediaan"
        Me.Text = "Laporan Format Persediaan"
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.cboHargaNol.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaSupp_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSupp_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaKel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaGD_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtTgl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaToko.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboTampilHarga.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGD_s.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKlpBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKodeBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNamaBarang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPN_d.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
